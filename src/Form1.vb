' This form is the main window of a music program: four tab labels switch between a home chart
' panel, a web search panel and a folder panel, or open Form7, and dragging Label1 moves the
' window. A search encodes TextBox1 as UTF-8, downloads the result page with web, and fills
' ListBox2 with song page addresses and ListBox4 with titles at matching indexes; DataGridView1
' then lists the titles beside a download button column. A button click fetches that song page
' with download, and its completion handler pulls out the media address and either hands it to
' Form2 or queues it. Load creates the program folders on first run and reads the download folder
' from setting.txt into dpath, which every handoff to Form2 carries. A second path, handleing and
' getname, parses song links out of a page loaded in webbrowser1 into the same lists.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Media
Imports System.Convert

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public dpath As String           ' 資料下載路徑常數
    ''' <summary>
    ''' Set on Label1 MouseDown and read on MouseMove; being Object, the arithmetic on them is
    ''' late-bound.
    ''' </summary>
    Private nOldWndLeft, nOldWndTop, nClickX, nClickY As Object
    ''' <summary>
    ''' WebClient runs one operation at a time, so searches and song page fetches use separate
    ''' clients and one of each can be in flight.
    ''' </summary>
    Private WithEvents web, download As Net.WebClient
    ''' <summary>
    ''' ORed into the window class style read and written through the GCL_STYLE index in Load,
    ''' giving the form a drop shadow.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = 131072
    Private Const GCL_STYLE As Integer = -26
    ''' <summary>
    ''' html is the body markup last read by handleing; index is the grid row whose song page
    ''' download is pending, read when that download completes.
    ''' </summary>
    Private html, index As Object

    ''' <summary>
    ''' Load calls these only inside an empty Try, so a failed call just leaves the window without a
    ''' shadow.
    ''' </summary>
    Public Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents home As System.Windows.Forms.Panel
    Friend WithEvents webm As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents webbrowser1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' Song page addresses; row N of DataGridView1 and item N of ListBox4 describe the same song.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents data As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Load does all first-run setup; it must finish before any download, since it creates both
    ''' WebClients and sets dpath.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim icount As Integer = 0

        web = New Net.WebClient
        download = New Net.WebClient
        ' The player starts at whatever volume the trackbar shows.
        AxWindowsMediaPlayer1.settings.volume = TrackBar1.Value
        WebBrowser2.Navigate("http://www.google.com")

        ' Same chart layout that Label2_Click restores, so the home tab looks identical at start
        ' and on return.
        DataGridView6.Visible = True
        DataGridView7.Visible = False
        DataGridView6.Width = 768
        DataGridView6.Height = 341
        DataGridView6.Left = 46
        DataGridView6.Top = 174

        Label30.BackColor = Color.Black
        Label33.BackColor = Color.Gray

        ' Chart rows are ListBox8 and ListBox9 indexes.
        For icount = 0 To ListBox8.Items.Count - 1
            DataGridView6.Rows.Add(ListBox8.Items(icount))
        Next
        For icount = 0 To ListBox9.Items.Count - 1
            DataGridView7.Rows.Add(ListBox9.Items(icount))
        Next

        Try
            ' The current class style is read and the shadow bit ORed in, so other style bits are
            ' kept.
            SetClassLong(Me.Handle, GCL_STYLE, GetClassLong(Me.Handle, GCL_STYLE) Or CS_DROPSHADOW)
        Catch
        End Try

        Label2.BackColor = Color.Black
        Label2.ForeColor = Color.White
        Label3.BackColor = Color.Transparent
        Label3.ForeColor = Color.LightGray
        Label4.BackColor = Color.Transparent
        Label4.ForeColor = Color.LightGray
        Label5.BackColor = Color.Transparent
        Label5.ForeColor = Color.LightGray

        home.Visible = True
        home.Top = 56
        home.Left = 186
        home.Height = 577
        home.Width = 856

        
        ' A missing APPDATA folder marks a first run: the folders are created, setting.txt gets
        ' the default download folder on the system drive, and two first-run pictures are shown.
        If Not My.Computer.FileSystem.DirectoryExists(Environ("APPDATA") & "\Music Plaza\") Then

            My.Computer.FileSystem.CreateDirectory(Environ("APPDATA") & "\Music Plaza\")
            My.Computer.FileSystem.CreateDirectory(Environ("APPDATA") & "\Music Plaza\lyrics\")
            My.Computer.FileSystem.CreateDirectory(Environ("APPDATA") & "\Music Plaza\playlist\")

            My.Computer.FileSystem.WriteAllText(Environ("APPDATA") & "\Music Plaza\setting.txt", Environ("SYSTEMDRIVE") & "\Music Plaza", False)

            PictureBox15.Visible = True
            PictureBox16.Visible = True
        End If

        ' The default download folder is created on every start, even when setting.txt names
        ' another folder.
        If Not My.Computer.FileSystem.DirectoryExists(Environ("SYSTEMDRIVE") & "\Music Plaza\") Then

            My.Computer.FileSystem.CreateDirectory(Environ("SYSTEMDRIVE") & "\Music Plaza\")

        End If

        If Not My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\folder list.txt") Then
            ' Show does not block, so Load goes on while Form3 is open.
            Form3.Show()
        End If

        Dim line As Object
        ' Read as BIG5; only the first line is used, as the download folder.
        Dim str As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\setting.txt", System.Text.Encoding.GetEncoding("BIG5"))

        line = Split(str, vbCrLf)
        Me.dpath = line(0).ToString        'download目錄

        '顯示專輯圖片
        If Not My.Computer.FileSystem.FileExists(line(0).ToString & "\cover.jpg") Then
            Dim ms As New IO.MemoryStream()
            Dim bmp As New Drawing.Bitmap(My.Resources.vinyl_record)
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bmp.Dispose()
            Dim bytes As Byte() = New Byte(ms.Length - 1) {}
            ' Save leaves the stream at its end; without rewinding, Read would copy no bytes.
            ms.Position = 0
            ms.Read(bytes, 0, CInt(ms.Length))
            ms.Close()
            My.Computer.FileSystem.WriteAllBytes(line(0).ToString & "\cover.jpg", bytes, False)
        End If

    End Sub

    ''' <summary>
    ''' Stores the window position and the cursor offset inside Label1 at the press.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        Me.nOldWndLeft = Me.Left
        Me.nOldWndTop = Me.Top
        Me.nClickX = e.X
        Me.nClickY = e.Y
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        ' Label1 captures the mouse while the button is held, so moves without a press are
        ' ignored.
        If Label1.Capture = True Then
            ' e is relative to Label1, which moves with the window, so the window shifts by how
            ' far the cursor strayed from the press point. Example: left 100, press at x 20, move
            ' to x 25 gives left 105, which becomes the new base.
            Me.Top = e.Y + Me.nOldWndTop - Me.nClickY
            Me.Left = e.X + Me.nOldWndLeft - Me.nClickX
            Me.nOldWndLeft = Me.Left
            Me.nOldWndTop = Me.Top
        End If
    End Sub

    ''' <summary>
    ''' The selected tab is marked by a black back color; hover changes only the text color, so
    ''' leaving the selected tab turns its text light gray while its back stays black.
    ''' </summary>
    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter

        Label2.ForeColor = Color.White

    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave

        Label2.ForeColor = Color.LightGray

    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter

        Label3.ForeColor = Color.White

    End Sub

    Private Sub Label3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave

        Label3.ForeColor = Color.LightGray

    End Sub

    Private Sub Label4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseEnter

        Label4.ForeColor = Color.White

    End Sub

    Private Sub Label4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseLeave

        Label4.ForeColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' Label5 turns black on press; it is reset to transparent only when another tab is clicked.
    ''' </summary>
    Private Sub Label5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseDown

        Label5.BackColor = Color.Black
        Label5.ForeColor = Color.White

    End Sub

    Private Sub Label5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseEnter

        Label5.ForeColor = Color.White

    End Sub

    Private Sub Label5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseLeave

        Label5.ForeColor = Color.LightGray

    End Sub
    ''' <summary>
    ''' Home tab: shows the chart grid and home panel at the same fixed layout as Load and hides the
    ''' other panels.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

        DataGridView6.Visible = True
        DataGridView7.Visible = False
        DataGridView6.Width = 768
        DataGridView6.Height = 341
        DataGridView6.Left = 46
        DataGridView6.Top = 174

        Label30.BackColor = Color.Black
        Label33.BackColor = Color.Gray

        Label2.BackColor = Color.Black
        Label2.ForeColor = Color.White
        Label3.BackColor = Color.Transparent
        Label3.ForeColor = Color.LightGray
        Label4.BackColor = Color.Transparent
        Label4.ForeColor = Color.LightGray
        Label5.BackColor = Color.Transparent
        Label5.ForeColor = Color.LightGray

        home.Visible = True
        home.Top = 56
        home.Left = 186
        home.Height = 577
        home.Width = 856
        webm.Visible = False

        Panel1.Visible = False
        player.Visible = False

    End Sub

    ''' <summary>
    ''' Web search tab: shows webm at the shared panel position and highlights Label3.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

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

    End Sub

    ''' <summary>
    ''' Folder tab: rebuilds the folder grid from folder list.txt on every click.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

        player.Visible = False
        Panel1.Visible = True
        webm.Visible = False
        home.Visible = False
        Panel1.Top = 56
        Panel1.Left = 186
        Panel1.Height = 577
        Panel1.Width = 856

        Label2.BackColor = Color.Transparent
        Label2.ForeColor = Color.LightGray

        Label3.BackColor = Color.Transparent
        Label3.ForeColor = Color.LightGray

        Label4.BackColor = Color.Black
        Label4.ForeColor = Color.White
        Label5.BackColor = Color.Transparent
        Label5.ForeColor = Color.LightGray

        Label10.BackColor = Color.Black
        Label11.BackColor = Color.DimGray
        Label12.BackColor = Color.DarkGray
        plt.BackColor = Color.Gray

        Panel2.Width = 767
        Panel2.Height = 456
        Panel2.Left = 49
        Panel2.Top = 95
        Panel2.Visible = True

        Label13.Text = "資料夾"
        Label15.Visible = False
        Label13.Left = 22
        PictureBox2.Visible = False
        Label14.Visible = False
        DataGridView2.Width = 732
        DataGridView2.Left = 18

        ' Columns and ListBox1 are cleared first so a repeated click rebuilds the list instead of
        ' appending to it.
        DataGridView2.Columns.Clear()
        ListBox1.Items.Clear()

        DataGridView2.ColumnCount = 1
        DataGridView2.Columns(0).Name = "Folder"
        DataGridView2.Columns(0).Width = DataGridView2.Width - 5

        Dim str As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", System.Text.Encoding.GetEncoding("BIG5"))
        Dim line() As String, row As Object

        line = Split(str, vbCrLf)

        For i = 0 To line.Length - 1

            ' Blank lines are skipped, so a trailing line break adds no row.
            If Not Trim(line(i).ToString) = "" Then
                ListBox1.Items.Add(line(i).ToString)
                ' The grid shows only the last path segment, while ListBox1 keeps the full path at
                ' the same index. Example: D:\Music\Pop shows as Pop; a path ending in a backslash
                ' shows an empty name.
                row = Split(line(i), "\")
                Dim newrow() As String = {row(row.length - 1)}
                DataGridView2.Rows.Add(newrow)
            End If
        Next

        ' The add-folder row is always last, at index ListBox1.Items.Count, and has no ListBox1
        ' entry.
        DataGridView2.Rows.Add("+新增資料夾")

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

        Form7.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Old results are cleared so the new ones replace them, and the grid's columns are rebuilt
        ' when the page arrives.
        ListBox2.Items.Clear()
        DataGridView1.Columns.Clear()
        ListBox4.Items.Clear()
        PictureBox1.Visible = True
        Timer1.[Enabled] = True
        Label9.Visible = True
        ' Lets the busy picture and label paint before the request starts.
        System.Windows.Forms.Application.DoEvents()

        Try
            ' Records which source filled the result lists.
            data.Text = "youmaker"
            Dim str = "http://www.youmaker.com/video/search?k=&cid=&sk=" & UTF8_URLEncoding(TextBox1.Text) & "&t=&flvflag=1#"
            ' The result arrives in web_DownloadDataCompleted; this Catch only covers starting the
            ' request, such as a bad URI or a client already busy.
            web.DownloadDataAsync(New Uri(Trim(str)))

        Catch ex As Exception
            MsgBox("無法連接網路.")
        End Try


    End Sub

    ''' <summary>
    ''' Percent-encodes a string as UTF-8 by hand, one UTF-16 code unit at a time; an empty input is
    ''' returned unchanged.
    ''' </summary>
    Function UTF8_URLEncoding(ByVal szInput)

        If szInput = "" Then
            Return szInput
        End If

        Dim wch, uch, sz, szRet, x

        For x = 1 To Len(szInput)
            wch = Mid(szInput, x, 1)
            uch = AscW(wch)
            ' AscW gives negative values for units from &H8000 up; adding &H10000 maps them to 0
            ' to 65535.
            If (uch < 0) Then uch = uch + &H10000

            ' Codes below &H80 are copied as they are, except those that a URL reserves, such as
            ' "&", "#" and "+", and spaces, which take their percent escape.
            If ((uch And &HFF80) = &H0) Then
                szRet = szRet & Uri.EscapeDataString(wch)
            ElseIf ((uch And &HF800) = &H0) Then
                ' Two-byte form for U+0080 to U+07FF. Example: U+00E9 gives E9\64 = 3 Or C0 = C3
                ' and E9 And 3F = 29 Or 80 = A9, so %C3%A9.
                sz = "%" & Hex(((uch \ 2 ^ 6) Or &HC0)) & Hex(((uch And &H3F) Or &H80))
                szRet = szRet & sz
            Else
                ' Three-byte form. Example: U+4E2D gives 4 Or E0 = E4, then 138 And 3F = 38 Or 80
                ' = B8, then 2D Or 80 = AD, so %E4%B8%AD. Each byte is at least &H80, so Hex
                ' always yields two digits.
                sz = "%" & Hex(((uch \ 2 ^ 12) Or &HE0)) & "%" & Hex(((uch \ 2 ^ 6) And &H3F) Or &H80) & "%" & Hex(((uch And &H3F) Or &H80))
                szRet = szRet & sz
            End If
        Next

        Return szRet

    End Function


    ''' <summary>
    ''' Turns ListBox2 addresses into titles found in html, then shows them in DataGridView1 with a
    ''' download button column.
    ''' </summary>
    Private Sub getname()

        DataGridView1.ColumnCount = 1
        DataGridView1.Columns(0).Name = "NAME"
        DataGridView1.Columns(0).Width = DataGridView1.Width - 105

        Dim i

        For i = 0 To ListBox2.Items.Count - 1

            If Not ListBox2.Items(i) = "" Then
                ' Only the text of the first anchor with this exact address is used, after the
                ' ">" that ends its tag. handleing took the address from such an anchor.
                Dim line() As String = Split(html, "href=""" & ListBox2.Items(i) & """")
                Dim p() As String = Split(Mid(line(1).ToString, InStr(line(1).ToString, ">") + 1), "</a>")

                ' Site-name phrases and emphasis tags are removed; the longer phrases go first,
                ' because removing their shorter parts first would leave fragments the longer
                ' patterns no longer match.
                p(0) = Replace(p(0), "yam 天空部落-影音分享-", "")
                p(0) = Replace(p(0), " - yam 天空部落", "")
                p(0) = Replace(p(0), "<em>", "")
                p(0) = Replace(p(0), "</em>", "")
                p(0) = Replace(p(0), "<b>...</b>", "...")
                p(0) = Replace(p(0), "天空部落", "")
                p(0) = Replace(p(0), "yam", "")

                ListBox4.Items.Add(p(0))

            End If

            ' Keeps the window responsive while a long result list is parsed.
            System.Windows.Forms.Application.DoEvents()

        Next

        ' Rows are added only after every title is extracted; the button column is added after
        ' them, so it becomes column 1, the index CellClick checks.
        For i = 0 To ListBox4.Items.Count - 1
            add(ListBox4.Items(i))
        Next

        Dim btn As New DataGridViewButtonColumn

        DataGridView1.Columns.Add(btn)

        btn.HeaderText = "Click Data"
        btn.Text = "下載"
        btn.Name = "btn"
        btn.UseColumnTextForButtonValue = True

        ' Hides the busy indicators shown by Button1.
        Timer1.[Enabled] = False
        PictureBox1.Visible = False
        Label9.Visible = False

    End Sub

    ''' <summary>
    ''' Wraps one title as a one-cell row of DataGridView1.
    ''' </summary>
    Private Sub add(ByVal str As String)

        Dim row(0) As String
        row(0) = str
        DataGridView1.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' DocumentCompleted can fire before the page is fully loaded, so only a complete page that is
    ''' not about:blank is parsed.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webbrowser1.DocumentCompleted

        If webbrowser1.ReadyState = WebBrowserReadyState.Complete Then
            If Not webbrowser1.Url.ToString = "about:blank" Then
                handleing()
            End If
        End If

    End Sub

    Public Sub handleing()

        ' The whole body is kept in html, because getname searches it again for each id.
        html = webbrowser1.Document.Body.InnerHtml

        html = Replace(html, "</em>", "")
        html = Replace(html, "<em>", "")

        Dim line() As String = Split(html, "href=""http://mymedia.yam.com/m/")

        '第一次排除網頁中其他連接
        If ListBox2.Items.Count = 0 Then

            For i = 0 To line.Length - 1

                ' Segment 0 is the page text before the first matching link. Each later segment
                ' begins with the link id, which ends at the next quote; the list keeps the
                ' whole address, which the download button reads.
                If i > 0 Then
                    Dim p As Object = Split(line(i).ToString, """")
                    ListBox2.Items.Add("http://mymedia.yam.com/m/" & p(0))
                End If

            Next

            getname()

        End If

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ' A click on the header gives RowIndex -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub
        ' Column 1 is the button column that both result builders add last.
        If e.ColumnIndex = 1 Then

            Try
                ' The grid row index selects the address, because ListBox2 and the grid rows were
                ' filled in the same order.
                Dim str1 = ListBox2.Items(e.RowIndex)


                Application.DoEvents()

                download.DownloadDataAsync(New Uri(Trim(str1)))

                ' WebClient raises its completion on the UI thread that started it, and nothing
                ' here yields, so index is set before the completion handler can read it.
                index = e.RowIndex

            Catch ex As Exception
                MsgBox("無法連接網路.")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Parses the search results into ListBox2 and ListBox4, then builds DataGridView1 the same way
    ''' getname does.
    ''' </summary>
    Private Sub web_DownloadDataCompleted(ByVal sender As Object, ByVal e As DownloadDataCompletedEventArgs) Handles web.DownloadDataCompleted

        Try
            ' Same page shape as the charts' search: only pieces 1, 3, 5 ... are read, and
            ' private results are left out.
            Dim pieces As String() = Split(Encoding.UTF8.GetString(e.Result), "href=svb5-")
            For i As Integer = 1 To pieces.Length - 1 Step 2
                If InStr(pieces(i), "<span class=""notopen"">(非公開)</span>") = 0 Then
                    Dim id As String = Split(pieces(i), ".html>")(0)
                    ListBox2.Items.Add("http://www.youmaker.com/video/svb5-" & id & ".html")
                    ' The title comes from the text after .html. in the id. Example: id
                    ' 12345.html.My-Song gives 12345.html.My-Song.html, then My-Song, then My
                    ' Song; an id without .html. throws and ends the whole parse in the Catch.
                    Dim ttl As String = Replace(Trim(Split(Split(id & ".html", ".html.")(1), ".html")(0)), "-", " ")
                    ' A spaced 45 left by the hyphen replacement becomes a hyphen again, so A-45-B
                    ' ends as A-B.
                    ListBox4.Items.Add(Replace(ttl, " 45 ", "-"))
                End If
            Next

            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "NAME"
            DataGridView1.Columns(0).Width = DataGridView1.Width - 105
            For i As Integer = 0 To ListBox4.Items.Count - 1
                add(ListBox4.Items(i))
            Next
            Dim btn As New DataGridViewButtonColumn
            btn.HeaderText = "Click Data"
            btn.Text = "下載"
            btn.Name = "btn"
            btn.UseColumnTextForButtonValue = True
            DataGridView1.Columns.Add(btn)
        Catch ex As Exception
            MsgBox("無法連接網路.")
        End Try

        ' These run after the Try, so the busy indicators are hidden even when parsing fails.
        Timer1.[Enabled] = False
        PictureBox1.Visible = False
        Label9.Visible = False

    End Sub

    ''' <summary>
    ''' The song's page names its media file. An idle Form2 (Label1 "wait") takes the song at once;
    ''' otherwise it waits in ListBox5, ListBox6 and DataGridView4.
    ''' </summary>
    Private Sub download_DownloadDataCompleted(ByVal sender As Object, ByVal e As DownloadDataCompletedEventArgs) Handles download.DownloadDataCompleted

        Try
            Dim page As String = Encoding.UTF8.GetString(e.Result)
            ' The media address is the src of the first source tag, cut at its closing quote.
            Dim media As String = Split(Split(page, "<source src=""")(1), """")(0)
            ' index was set by the CellClick that started this download.
            Dim title As String = ListBox4.Items(index)
            If Form2.Label1.Text = "wait" Then
                Form2.Label2.Text = media
                Form2.Label3.Text = dpath
                Form2.Label4.Text = title
                Label16.Text = title
                ' start is written only after the media, folder and title labels are filled.
                Form2.Label1.Text = "start"
            Else
                ' Queued songs are kept at matching indexes in ListBox5, ListBox6 and
                ' DataGridView4.
                ListBox5.Items.Add(media)
                ListBox6.Items.Add(title)
                DataGridView4.Rows.Add(title)
            End If
        Catch ex As Exception
            MsgBox("無法連接網路.")
        End Try

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Clicking the web panel's background hides Panel5.
    ''' </summary>
    Private Sub webm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles webm.Click

        Panel5.Visible = False

    End Sub

    Private Sub webm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles webm.Paint

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

End Class
