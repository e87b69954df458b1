' Plays a looping picture animation, shows a folder list read from disk, and offers file-search
' helpers for the form. On each Timer1 tick, the number held in Label8's text picks the next frame
' for PictureBox1. Clicking Label10 rebuilds Panel2 from a BIG5 text file of saved folder paths,
' filling ListBox1 with full paths and DataGridView2 with folder names in matching order.
' GetFileList and GetFiles add matching file paths to a ListBox, either by depth-first recursion
' or as one level sorted newest first. GetLength reports a file's size.
Imports System.Text
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label8's text is the animation frame counter that Timer1_Tick reads and rewrites, so it must
    ''' hold a whole number from 1 to 38.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    '動畫播放
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The label text is converted to a number and compared with each case; any value outside
        ' 1–38 matches nothing, so the picture freezes and the counter stops advancing.
        Select Case Label8.Text
            Case 1
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0002
                ' Val turns the text back into a number before adding 1; for example, counter 5
                ' shows frame 0006 and the label becomes 6.
                Label8.Text = Val(Label8.Text) + 1
            Case 2
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0003
                Label8.Text = Val(Label8.Text) + 1
            Case 3
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0004
                Label8.Text = Val(Label8.Text) + 1
            Case 4
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0005
                Label8.Text = Val(Label8.Text) + 1
            Case 5
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0006
                Label8.Text = Val(Label8.Text) + 1
            Case 6
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0007
                Label8.Text = Val(Label8.Text) + 1
            Case 7
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0008
                Label8.Text = Val(Label8.Text) + 1
            Case 8
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0009
                Label8.Text = Val(Label8.Text) + 1
            Case 9
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0010
                Label8.Text = Val(Label8.Text) + 1
            Case 10
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0011
                Label8.Text = Val(Label8.Text) + 1
            Case 11
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0012
                Label8.Text = Val(Label8.Text) + 1
            Case 12
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0013
                Label8.Text = Val(Label8.Text) + 1
            Case 13
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0014
                Label8.Text = Val(Label8.Text) + 1
            Case 14
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0015
                Label8.Text = Val(Label8.Text) + 1
            Case 15
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0016
                Label8.Text = Val(Label8.Text) + 1
            Case 16
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0017
                Label8.Text = Val(Label8.Text) + 1
            Case 17
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0018
                Label8.Text = Val(Label8.Text) + 1
            Case 18
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0019
                Label8.Text = Val(Label8.Text) + 1
            Case 19
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0020
                Label8.Text = Val(Label8.Text) + 1
            Case 20
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0021
                Label8.Text = Val(Label8.Text) + 1
            Case 21
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0022
                Label8.Text = Val(Label8.Text) + 1
            Case 22
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0023
                Label8.Text = Val(Label8.Text) + 1
            Case 23
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0024
                Label8.Text = Val(Label8.Text) + 1
            Case 24
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0025
                Label8.Text = Val(Label8.Text) + 1
            Case 25
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0026
                Label8.Text = Val(Label8.Text) + 1
            Case 26
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0027
                Label8.Text = Val(Label8.Text) + 1
            Case 27
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0028
                Label8.Text = Val(Label8.Text) + 1
            Case 28
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0029
                Label8.Text = Val(Label8.Text) + 1
            Case 29
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0030
                Label8.Text = Val(Label8.Text) + 1
            Case 30
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0031
                Label8.Text = Val(Label8.Text) + 1
            Case 31
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0032
                Label8.Text = Val(Label8.Text) + 1
            Case 32
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0033
                Label8.Text = Val(Label8.Text) + 1
            Case 33
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0034
                Label8.Text = Val(Label8.Text) + 1
            Case 34
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0035
                Label8.Text = Val(Label8.Text) + 1
            Case 35
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0036
                Label8.Text = Val(Label8.Text) + 1
            Case 36
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0037
                Label8.Text = Val(Label8.Text) + 1
            Case 37
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0038
                Label8.Text = Val(Label8.Text) + 1
            ' Counter 38 wraps the loop: it shows frame 0001 and resets to 1, so one full cycle is
            ' 38 ticks, with counter n showing frame n+1 for n below 38.
            Case 38
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0001
                Label8.Text = 1
        End Select
    End Sub

    Private Sub Label10_Click(sender As System.Object, e As System.EventArgs) Handles Label10.Click
        Label10.BackColor = Color.Black
        Label11.BackColor = Color.DimGray
        Label12.BackColor = Color.DarkGray
        plt.BackColor = Color.Gray

        ' Panel2 is given fixed bounds and the other panels are hidden, so only the folder view is
        ' visible.
        Panel2.Width = 767
        Panel2.Height = 456
        Panel2.Left = 49
        Panel2.Top = 95
        Panel2.Visible = True
        Panel3.Visible = False
        Panel4.Visible = False
        Panel9.Visible = False

        Label13.Text = "資料夾"
        Label15.Visible = False
        Label13.Left = 22
        PictureBox2.Visible = False
        Label14.Visible = False

        DataGridView2.Width = 732
        DataGridView2.Left = 18
        ' Clearing the columns and ListBox1 first means repeated clicks rebuild the view rather
        ' than appending duplicates.
        DataGridView2.Columns.Clear()
        ListBox1.Items.Clear()
        DataGridView2.ColumnCount = 1
        DataGridView2.Columns(0).Name = "Folder"
        ' The single column fills the 732-pixel grid less 5, giving a width of 727.
        DataGridView2.Columns(0).Width = DataGridView2.Width - 5

        Dim name As String
        ' One folder path per line, decoded as BIG5, from the roaming application-data folder; the
        ' file has to exist for the panel to be filled.
        name = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", Encoding.GetEncoding("BIG5"))
        Dim fl As String()
        ' Lines are split on CR+LF, so a file saved with bare LF line breaks would come through as
        ' one long line.
        fl = Split(name, vbNewLine)
        For i = 0 To fl.Length() - 1
            ' Blank or whitespace-only lines are skipped for both controls, so grid row i and
            ' ListBox1 item i always refer to the same folder.
            If Trim(fl(i).ToString()) = "" Then
                GoTo x
            End If
            ListBox1.Items.Add(fl(i).ToString())

            Dim road As Object
            ' Only the segment after the last backslash is shown; for example, "D:\Music\Pop"
            ' shows "Pop", while a path ending in a backslash shows an empty name.
            road = Split(fl(i), "\")
            Dim insert(0) As String
            insert(0) = road(road.length() - 1)
            DataGridView2.Rows.Add(insert)
x:
        Next
        ' The add-folder row always comes last, so its row index equals ListBox1.Items.Count.
        DataGridView2.Rows.Add("+新增資料夾")
    End Sub

    ''' <summary>
    ''' Adds every file in the directory that matches the pattern to the ListBox, then, when deep
    ''' search is on, recurses depth-first so a folder's own files come before those of its
    ''' subfolders.
    ''' </summary>
    Public Sub GetFileList(ByRef 路徑 As String, ByRef 檔名 As String, ByRef 接收容器 As ListBox, Optional ByRef 深度搜尋 As Boolean = False) '實現檔案搜尋
        Try
            For Each foundfile As String In My.Computer.FileSystem.GetFiles(路徑, _
                                     Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, 檔名)
                接收容器.Items.Add(foundfile.ToString())
            Next

            ' Pumps pending window messages so the form stays responsive and can repaint during a
            ' long recursive search.
            My.Application.DoEvents()

            If 深度搜尋 = True Then   '實現多層搜尋
                Dim foundfile2 As String
                Dim FOper As FileAttribute
                For Each foundfile2 In My.Computer.FileSystem.GetDirectories(路徑)
                    FOper = GetAttr(foundfile2.ToString())
                    ' Subfolders carrying the System attribute are never entered.
                    If ((FOper And FileAttribute.System) = 0) Then
                        GetFileList(foundfile2.ToString(), 檔名, 接收容器, 深度搜尋)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any error ends only the current directory level; each recursive call has its own
            ' Try, so a failing subfolder leaves its siblings searched and items already added in
            ' place.
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Lists only the top level of MyDir and throws DirectoryNotFoundException when the folder is
    ''' missing, before anything is added.
    ''' </summary>
    Public Sub GetFiles(ByVal MyDir As String, ByVal name As String, ByRef list As ListBox) '檔案搜尋函數
        If Not Directory.Exists(MyDir) Then
            Throw New DirectoryNotFoundException()
        Else
            Dim filesUnOrdered As New List(Of FileInfo)
            Dim files As IEnumerable(Of FileInfo)
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(MyDir, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, name)
                filesUnOrdered.Add(New FileInfo(foundFile))
            Next
            ' The query is evaluated in the loop below and orders files by last write time, newest
            ' first, so the most recently changed file becomes the first added item.
            files = From file In filesUnOrdered
                    Order By file.LastWriteTimeUtc Descending
                    Select file
            For Each file In files
                ' The FileInfo text is the full path returned by the search.
                list.Items.Add(file.ToString())
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the size of the file in bytes.
    ''' </summary>
    Public Function GetLength(ByVal MyFileInfo As FileInfo) As Long
        Dim ReturnValue As Long
        Try
            ReturnValue = MyFileInfo.Length
        Catch FoundException As FileNotFoundException
            ' A missing file yields 0, which looks the same as an empty file; any other exception
            ' reaches the caller.
            ReturnValue = 0
        End Try
        Return ReturnValue
    End Function
End Class
