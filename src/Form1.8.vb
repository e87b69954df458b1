' Handles part of the main player form: removing or locating the cover image beside the playing
' file, a timed notice banner, opening the folder and playlist editor, and a song search that
' scrapes a video site's results page into a grid. Both cover handlers get the folder from
' AxWindowsMediaPlayer1.URL by cutting off its last backslash segment. flash starts Timer11 and
' Timer11_Tick stops it, so each notice shows once for the given time. The search handler fills
' ListBox2 with links and ListBox4 with titles in the same order, then copies the titles into
' DataGridView1 beside a button column.
Imports System.IO
Imports System.Xml
Imports WMPLib
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox9 As System.Windows.Forms.ListBox
    Friend WithEvents notice As System.Windows.Forms.Label
    Friend WithEvents Timer11 As System.Windows.Forms.Timer

    Private Sub al_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles al_del.Click
        '刪除封面
        Dim splitstr() As String
        Dim str As String
        Dim pathstr As String
        ' The folder is the URL minus its last backslash segment: for C:\Music\a.mp3 the segment
        ' is a.mp3 and str becomes C:\Music\, to which \cover.jpg is appended.
        splitstr = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        pathstr = splitstr(splitstr.Length - 1).ToString
        str = Replace(AxWindowsMediaPlayer1.URL.ToString, pathstr, "")
        ' Both images are disposed before the delete, and afterwards both boxes get the built-in
        ' vinyl record picture.
        PictureBox8.Image.Dispose() 'use here
        PictureBox2.Image.Dispose() 'use here
        Try
            ' A failed delete, such as when no cover exists, is swallowed so the placeholder is
            ' still shown.
            My.Computer.FileSystem.DeleteFile(str & "\cover.jpg", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
        Catch
        End Try

        PictureBox8.Image = My.Resources.vinyl_record
        PictureBox2.Image = My.Resources.vinyl_record

    End Sub

    Private Sub al_seach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles al_seach.Click
        '搜尋封面
        Dim t1, str As String
        Dim splitstr() As String
        Dim pathstr As String
        splitstr = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        pathstr = splitstr(splitstr.Length - 1).ToString
        t1 = Replace(AxWindowsMediaPlayer1.URL.ToString, pathstr, "")
        ' str drops the backslash and the file name, so for C:\Music\a.mp3 it is C:\Music, while
        ' t1 keeps the trailing backslash; only str is compared with dpath.
        str = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & splitstr(splitstr.Length - 1), "")
        ' In the dpath folder the cover is named after songname.Text, elsewhere it is cover.jpg;
        ' the path goes through Form6.loc before Form5 opens.
        If (str = dpath) Then
            Form6.loc = str & "\" & songname.Text & ".jpg"
            Form5.Show()
        Else
            Form6.loc = t1 & "\cover.jpg"
            Form5.Show()
        End If

    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

    End Sub


    Sub flash(ByVal str As String, ByVal second As Integer)

        notice.Text = str
        notice.Visible = True
        ' Seconds become milliseconds, so flash(msg, 3) hides the notice after 3000 ms.
        Timer11.Interval = second * 1000
        Timer11.Enabled = True


    End Sub

    Private Sub Timer11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer11.Tick
        ' Disabling the timer on its first tick makes each notice a one-shot display.
        notice.Visible = False
        Timer11.Enabled = False
    End Sub

    Private Sub Label5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseUp
        Label5.BackColor = Color.Transparent
        Label5.ForeColor = Color.LightGray
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edit.Click
        Dim FILE_NAME As String = Environ("APPDATA") & "\Music Plaza\" & "folder list.txt"
        Dim TextLine As String
        Dim delpath() As String
        Dim splitstr() As String
        ' The folder list is read as BIG5 text and split on CRLF, and blank or whitespace-only
        ' lines are skipped before ComboBox1 is filled.
        TextLine = My.Computer.FileSystem.ReadAllText(FILE_NAME, System.Text.Encoding.GetEncoding("BIG5"))

        splitstr = Split(TextLine, vbCrLf)
        For i = 0 To splitstr.Length - 1
            If Trim(splitstr(i).ToString) <> "" Then


                Form8.ComboBox1.Items.Add(splitstr(i).ToString)

            End If

        Next

        GetFileList((Environ("APPDATA") & "\Music Plaza\playlist\"), "*.txt", Form8.ListBox1, False)
        For i = 0 To Form8.ListBox1.Items.Count - 1
            delpath = Split(Form8.ListBox1.Items(i), "\")
            Form8.ComboBox2.Items.Add(Replace((delpath(delpath.Length - 1)), ".txt", ""))
            Form8.ComboBox3.Items.Add(Replace((delpath(delpath.Length - 1)), ".txt", ""))
        Next
        Form8.Show()
    End Sub

    Private Sub Panel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint

    End Sub

    Private Sub DataGridView6_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView7_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        ' A click on the column header gives row -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub

        ' The search box is prefilled with the ListBox9 entry at the clicked row index, so
        ' ListBox9 must hold one entry per DataGridView7 row; a cancelled or blank input does
        ' nothing.
        Dim str As Object = InputBox("搜尋歌曲:", "搜尋", ListBox9.Items(e.RowIndex))
        Dim ary() As String          '間隔資料後，以陣列儲存(檔頭)
        Dim address, notopen As Object

        If Trim(str) <> vbNullString Then
            webbrowser1.Navigate("about:blank")
            Label2.BackColor = Color.Transparent
            Label2.ForeColor = Color.LightGray
            ' Label3 is highlighted and the other tab labels are reset, and webm is sized over the
            ' content area in place of home, Panel1 and player.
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
            TextBox1.Text = str
            ListBox2.Items.Clear()
            DataGridView1.Columns.Clear()
            ' DoEvents lets the cleared lists and the busy indicator (PictureBox1, Label9, Timer1)
            ' repaint before the blocking download.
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
            Me.data.Text = "youmaker"

            Dim page As String
            Dim test As Boolean

            'youmaker
            address = "http://www.youmaker.com/video/search?k=&cid=&sk=" & UTF8_URLEncoding(TextBox1.Text) & "&t=&flvflag=1#"
            Dim client As New System.Net.WebClient

            ' OpenRead blocks until the page arrives. A network error is reported, and the page
            ' is taken as empty.
            Try
                Dim webStream As Stream = client.OpenRead(address)
                Dim AllLines As New System.IO.StreamReader(webStream, System.Text.Encoding.UTF8)

                page = AllLines.ReadToEnd()
                AllLines.Close()
            Catch
                MsgBox("無法連接網路.")
            End Try

            ary = Split(page, "href=svb5-")
            ' Only segments 1, 3, 5 and so on are read: the text before the first marker is
            ' skipped and every second occurrence is passed over.
            For i = 1 To ary.Length - 1 Step 2

                test = False
                Try
                    ' When a segment lacks the private-video marker, indexing piece 1 throws and
                    ' test turns True, so only results without the marker are listed.
                    notopen = Split(ary(i).ToString, "<span class=""notopen"">(非公開)</span>")(1).ToString
                Catch
                    test = True
                End Try
                If test = True Then

                    Dim delstr() As String
                    Dim delstr2() As String
                    Dim delstr3() As String
                    Dim str2 As String
                    delstr = Split(ary(i).ToString, ".html>")
                    ListBox2.Items.Add("http://www.youmaker.com/video/svb5-" + delstr(0).ToString + ".html")
                    ' The title lies between .html. and the next .html: a segment
                    ' 123.html.my-song.html>... gives delstr(0) 123.html.my-song, then my-song,
                    ' shown as my song; a spaced 45 is turned back into a hyphen.
                    delstr2 = Split(delstr(0).ToString + ".html", ".html.")

                    delstr3 = Split(delstr2(1).ToString, ".html")
                    str2 = Replace(Trim(delstr3(0).ToString), "-", " ")
                    str2 = Replace(str2, " 45 ", "-")

                    ' Each kept result adds one entry to ListBox2 and one to ListBox4, so a link
                    ' and its title share an index.
                    ListBox4.Items.Add(str2)

                End If

            Next

            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "NAME"
            ' The NAME column leaves 105 pixels of the grid width for the button column added
            ' below.
            DataGridView1.Columns(0).Width = DataGridView1.Width - 105
            For row = 0 To ListBox4.Items.Count - 1
                DataGridView1.Rows.Add(ListBox4.Items(row))

            Next
            ' The button column is added after the rows, so every listed title gets a download
            ' button in its row.
            Dim btn As New DataGridViewButtonColumn
            btn.HeaderText = "Click Data"
            btn.Text = "下載"
            btn.Name = "btn"
            btn.UseColumnTextForButtonValue = True   ' 將選項顯示在所有欄位
            DataGridView1.Columns.Add(btn)
            ' The busy indicator is hidden once the grid is filled.
            Timer1.Enabled = False
            PictureBox1.Visible = False
            Label9.Visible = False

        End If

    End Sub


    Private Sub DataGridView4_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick

    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

    End Sub

    Private Sub PictureBox12_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseDown
    End Sub
End Class
