' Handles the clicks that drive the music browser. DataGridView2 shows either the saved folder
' list or the .mp3 files of one folder, and DataGridView3 shows the .mp3 files of the folder named
' on the first line of setting.txt. Label13's text acts as the mode flag. ListBox1 and ListBox3
' hold the full paths that sit row for row behind the two grids, so a clicked row index is used
' directly as an index into them. Playing a song copies the listing into playlist, stores the
' index as text in playpoint, starts the media player and then looks for lyrics, a cover image and
' a scrolling title, while Label11, Label12, Label15, Label22 and Panel1 swap, reset or toggle
' panels.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' A click on the column header gives row -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub
        ' Only the first column reacts; the grid is always built with a single column, so this
        ' covers every body cell.
        If e.ColumnIndex = 0 Then
            ' Label13 reads "資料夾" only while the folder list is shown; opening a folder puts the
            ' folder's name there, so later clicks take the song branch below.
            If Label13.Text = "資料夾" Then
                ' The add row is appended after every folder row, so its index equals the number
                ' of paths in ListBox1; with 3 folders it is row 3.
                If e.RowIndex = ListBox1.Items.Count Then
                    FolderBrowserDialog1.Description = "請選擇電腦中的音樂資料夾:"
                    ' Cancelling the dialog leaves the list file and the grid untouched.
                    If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
                    ''指定使用者選取的資料夾
                    Dim newfd As String = FolderBrowserDialog1.SelectedPath
                    ' Forward slashes become backslashes so the later Split on "\" still finds the
                    ' folder name.
                    newfd = Replace(newfd, "/", "\")
                    ' Each path is appended after a CRLF, so the file starts with a blank line;
                    ' blank lines are skipped on reading. It is written in BIG5, as it is read,
                    ' unless the file already starts with a UTF-8 mark.
                    My.Computer.FileSystem.WriteAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", "" & vbCrLf & newfd, True, System.Text.Encoding.GetEncoding("BIG5"))

                    ' The grid and ListBox1 are rebuilt from the file rather than patched, so the
                    ' new folder lands in file order with the add row last again.
                    DataGridView2.Columns.Clear()
                    ListBox1.Items.Clear()
                    '給DATAGARIDVIEW欄
                    DataGridView2.ColumnCount = 1
                    DataGridView2.Columns(0).Name = "Folder"
                    DataGridView2.Columns(0).Width = DataGridView2.Width - 5
                    '把文字檔存到ARRAY
                    Dim aa As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", System.Text.Encoding.GetEncoding("BIG5"))
                    Dim bb() As String = Split(aa, vbCrLf)
                    For cc As Integer = 0 To bb.Length - 1

                        If Not Trim(bb(cc).ToString) = "" Then
                            ListBox1.Items.Add(bb(cc).ToString)
                            ' Only the last path segment is shown, e.g. "D:\Music\Pop" shows as
                            ' "Pop", while ListBox1 keeps the full path at the same row index.
                            Dim dd = Split(bb(cc), "\")
                            Dim ee(0) As String
                            ee(0) = dd(dd.length - 1)
                            DataGridView2.Rows.Add(ee)
                        End If
                    Next
                    DataGridView2.Rows.Add("+新增資料夾")
                Else
                    Dim ee() As String = Split(ListBox1.Items(e.RowIndex), "\")
                    Label13.Text = ee(ee.Length - 1).ToString
                    PictureBox2.Visible = True
                    Label14.Visible = True
                    ' A cover.jpg inside the folder is shown beside the list; otherwise the
                    ' built-in vinyl picture is used.
                    If My.Computer.FileSystem.FileExists(ListBox1.Items(e.RowIndex) & "\cover.jpg") Then
                        PictureBox2.Image = Image.FromFile(ListBox1.Items(e.RowIndex) & "\cover.jpg")
                    Else
                        PictureBox2.Image = My.Resources.vinyl_record
                    End If

                    ' The path is saved before ListBox1 is cleared, since the list is refilled
                    ' with song paths next.
                    Dim folder As Object = ListBox1.Items(e.RowIndex)
                    DataGridView2.Columns.Clear()
                    ListBox1.Items.Clear()
                    ' The grid shrinks and shifts right by the picture's width to make room for
                    ' it; Label15_Click undoes this by setting fixed values, not by reversing the
                    ' shift.
                    DataGridView2.Width -= PictureBox2.Width
                    DataGridView2.Left += PictureBox2.Width
                    Label15.Visible = True
                    Label13.Left += Label15.Width
                    ' GetFileList refills ListBox1 with the folder's .mp3 paths, which become the
                    ' song rows in the same order.
                    GetFileList(folder, "*.mp3", ListBox1, False)
                    DataGridView2.ColumnCount = 1
                    DataGridView2.Columns(0).Name = "Music"
                    DataGridView2.Columns(0).Width = DataGridView2.Width - 5
                    Application.DoEvents()
                    For dd As Integer = 0 To ListBox1.Items.Count - 1
                        Dim dabc() As String = Split(ListBox1.Items(dd), "\")
                        ' Replace drops every ".mp3" in the name, e.g. "Hello.mp3" shows as
                        ' "Hello".
                        DataGridView2.Rows.Add(Replace(dabc(dabc.Length - 1).ToString, ".mp3", ""))
                    Next
                    Label14.Text = folder & vbCrLf & ListBox1.Items.Count & "首歌曲"
                End If
            Else
                ' The whole listing becomes the playlist, so the clicked row index also points
                ' into playlist.
                playlist.Items.Clear()
                For ds2 As Object = 0 To ListBox1.Items.Count - 1
                    playlist.Items.Add(ListBox1.Items(ds2))
                Next

                ' The row index is kept as text and read back with Val, e.g. row 4 is stored as
                ' "4" and plays playlist item 4.
                playpoint.Text = e.RowIndex
                Dim d2 = Split(ListBox1.Items(e.RowIndex), "\")
                songname.Text = Replace(d2(d2.length - 1), ".mp3", "")
                AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
                AxWindowsMediaPlayer1.Ctlcontrols.play()
                TextBox2.Text = ""
                Label24.Visible = True
                ' Lyrics saved earlier under the song's name are read in BIG5 and shown trimmed;
                ' Label24 stays visible only while none are loaded.
                If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") Then
                    Dim bc As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
                    TextBox2.Text = Trim(bc)
                    Label24.Visible = False
                Else
                    Dim ti As Object = songname.Text

                    Try
                        ' Cuts from the first "(" through the last ")", e.g. "Song (Live)"
                        ' becomes "Song ". With no "(", InStr gives 0, Mid throws and the name
                        ' stays as it is.
                        ti = Replace(ti, Mid(ti, InStr(ti, "("), Len(ti) - InStr(StrReverse(ti), ")") - InStr(ti, "(") + 2), "")
                    Catch : End Try
                    ' Without a saved file, a web search for the cleaned title is loaded in
                    ' WebBrowser2, limited to the site named in the query.
                    WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(ti))
                End If
                Try
                    ' The cover path swaps "<name>.mp3" for "cover.jpg", e.g.
                    ' "D:\Music\Pop\Hello.mp3" becomes "D:\Music\Pop\cover.jpg"; a missing or
                    ' unreadable file throws and the vinyl picture is used.
                    PictureBox8.Image = Image.FromFile(Replace(playlist.Items(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
                Catch
                    PictureBox8.Image = My.Resources.vinyl_record
                End Try

                ' Removing "\<name>.mp3" leaves the folder path, and its last segment, e.g. "Pop",
                ' goes to ft.
                Dim arr() As String = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
                ft.Text = arr(arr.Length - 1).ToString
                snt.Text = songname.Text
                ' When the title's right edge passes Panel8's left edge, rl is set to "l" and
                ' Timer5 starts; a title that fits stops Timer3, Timer4 and Timer5 and goes back
                ' to Left 54.
                If Val(snt.Left) + Val(snt.Width) > Val(Panel8.Left) Then
                    rl.Text = "l"
                    Timer5.Enabled = True
                Else
                    Timer3.Enabled = False
                    Timer4.Enabled = False
                    Timer5.Enabled = False
                    snt.Left = 54
                End If
                ' playstate and the two pictures are switched to the playing state once playback
                ' has started.
                playstate.Text = "play"
                PictureBox4.Image = My.Resources.np
                PictureBox9.Image = My.Resources.pause_l
            End If

        End If

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Returns from a song listing to the folder list: Label13 gets the mode text again, Label15
    ''' hides, the label, grid and picture go back to fixed positions, and the list is rebuilt from
    ''' folder list.txt the same way as after adding a folder.
    ''' </summary>
    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        Label13.Text = "資料夾"
        Label15.Visible = False
        Label13.Left = 22
        PictureBox2.Visible = False
        Label14.Visible = False
        DataGridView2.Width = 732
        DataGridView2.Left = 18
        DataGridView2.Columns.Clear()
        ListBox1.Items.Clear()
        '給DATAGARIDVIEW欄
        DataGridView2.ColumnCount = 1
        DataGridView2.Columns(0).Name = "Folder"
        DataGridView2.Columns(0).Width = DataGridView2.Width - 5
        '把文字檔存到ARRAY
        Dim aa As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", System.Text.Encoding.GetEncoding("BIG5"))
        Dim bb() As String = Split(aa, vbCrLf)
        For cc As Integer = 0 To bb.Length - 1

            If Not Trim(bb(cc).ToString) = "" Then
                ListBox1.Items.Add(bb(cc).ToString)
                Dim dd = Split(bb(cc), "\")
                Dim ee(0) As String
                ee(0) = dd(dd.length - 1)
                DataGridView2.Rows.Add(ee)
            End If
        Next
        DataGridView2.Rows.Add("+新增資料夾")
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click

    End Sub

    ''' <summary>
    ''' Shows Panel3 as the second tab, highlights Label11 in black while dimming the other tab
    ''' labels, and lists the songs of one folder.
    ''' </summary>
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        ListBox3.Items.Clear()
        DataGridView3.Columns.Clear()
        Label10.BackColor = Color.DimGray
        Label11.BackColor = Color.Black
        Label12.BackColor = Color.DarkGray
        plt.BackColor = Color.Gray
        Panel9.Visible = False
        Panel2.Visible = False
        Panel3.Width = 767
        Panel3.Height = 456
        Panel3.Left = 49
        Panel3.Top = 95
        Panel3.Visible = True
        Panel4.Visible = False
        ' Only the first line of setting.txt is used, as the folder to scan; the file must exist
        ' or ReadAllText throws.
        Dim md As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\setting.txt", System.Text.Encoding.GetEncoding("BIG5"))
        Dim dds As Object = Split(md, vbCrLf)
        Dim cda As Object = dds(0)
        ' GetFiles fills ListBox3 with .mp3 paths that back DataGridView3 row for row.
        GetFiles(cda, "*.mp3", ListBox3)
        DataGridView3.ColumnCount = 1
        DataGridView3.Columns(0).Name = "Music"
        DataGridView3.Columns(0).Width = DataGridView3.Width - 5
        For dd As Integer = 0 To ListBox3.Items.Count - 1
            Dim dabc() As String = Split(ListBox3.Items(dd), "\")
            DataGridView3.Rows.Add(Replace(dabc(dabc.Length - 1).ToString, ".mp3", ""))
        Next
        ' Shows the folder and its song count in Label17.
        Label17.Text = cda & vbCrLf & ListBox3.Items.Count & "首歌曲"
    End Sub

    ''' <summary>
    ''' Plays the clicked song from DataGridView3, like the song branch of DataGridView2_CellClick
    ''' but with ListBox3 as the source, an extra number-prefix cut for the search and a different
    ''' cover rule.
    ''' </summary>
    Private Sub DataGridView3_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        ' A click on the column header gives row -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub
        playlist.Items.Clear()
        For ds2 As Object = 0 To ListBox3.Items.Count - 1
            playlist.Items.Add(ListBox3.Items(ds2))
        Next

        playpoint.Text = e.RowIndex
        Dim d2 As Object = Split(ListBox3.Items(e.RowIndex), "\")
        songname.Text = Replace(d2(d2.length - 1), ".mp3", "")
        AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        ' The vinyl picture is set now and replaced below once the cover lookup runs.
        PictureBox8.Image = My.Resources.vinyl_record
        TextBox2.Text = ""
        Label24.Visible = True
        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") Then
            Dim bc As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(bc)
            Label24.Visible = False
        Else
            Dim ti As Object = songname.Text
            Dim ts As Object = Split(songname.Text, ".")
            Try
                ' Keeps only the text after the first ".", e.g. "01.Song" becomes "Song". With no
                ' "." ts(1) is out of range and the full name is kept.
                ti = ts(1).ToString
            Catch : End Try

            ' The parenthesis cut runs after the prefix cut, so "01.Song (Live)" is searched as
            ' "Song ".
            Try
                ti = Replace(ti, Mid(ti, InStr(ti, "("), Len(ti) - InStr(StrReverse(ti), ")") - InStr(ti, "(") + 2), "")
            Catch : End Try
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(ti))
        End If
        ' The folder is found by removing "\" plus the last segment from the player's URL, e.g.
        ' "D:\Songs\Hello.mp3" gives "D:\Songs".
        Dim path() As String = Split(AxWindowsMediaPlayer1.URL.ToString, "\")

        Dim fpath As String = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & path(path.Length - 1), "")
        ' Songs in dpath use a per-song picture "<name>.jpg", while songs elsewhere use the
        ' folder's cover.jpg; either falls back to vinyl when loading fails.
        If fpath = dpath Then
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

        Dim arr() As String = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
        ft.Text = arr(arr.Length - 1).ToString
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
        playstate.Text = "play"
        PictureBox4.Image = My.Resources.np
        PictureBox9.Image = My.Resources.pause_l
    End Sub

    ''' <summary>
    ''' A click on Panel1 closes Panel5.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        Panel5.Visible = False
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub


    ''' <summary>
    ''' Shows Panel4 as the third tab at the same size and spot as Panel3, with Label12 highlighted.
    ''' </summary>
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        Label10.BackColor = Color.DarkGray
        Label11.BackColor = Color.Gray
        plt.BackColor = Color.DimGray
        Label12.BackColor = Color.Black
        Panel4.Visible = True
        Panel3.Visible = False
        Panel2.Visible = False
        Panel4.Width = 767
        Panel4.Height = 456
        Panel4.Left = 49
        Panel4.Top = 95
        Panel9.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles Panel5; when opening it, Panel6 is shown too and brought to the front after Panel5,
    ''' so Panel6 ends up on top.
    ''' </summary>
    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click
        If Panel5.Visible = True Then
            Panel5.Visible = False
        Else
            Panel5.Visible = True
            Panel6.Visible = True
            Panel5.BringToFront()
            Panel6.BringToFront()
        End If
    End Sub

    Private Sub Panel5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel5.LostFocus

    End Sub

End Class
