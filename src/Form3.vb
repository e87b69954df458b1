' Lets the user pick fixed and removable drives, scans them recursively for folders holding mp3
' files, and saves the folders the user keeps to a text file under the roaming application data
' folder. The load handler fills the drive list with labelled drive letters, and the button
' handler strips those labels back to a root path before passing it to GetFileList. The button's
' caption decides which phase runs: the first click scans, and the second writes the checked
' folders and closes the form. During the scan a timer steps an animation, which keeps moving only
' because GetFileList calls DoEvents.
Imports System.IO
Public Class Form3
    ''' <summary>
    ''' Steps a looping 38-frame animation, using Label8's text as the frame counter. Each tick
    ''' shows the frame one ahead of the counter and increments it. At 38 it shows the first frame
    ''' and resets to 1, so the sequence after counter 1 is frame 2, 3, ... 38, 1. The text is
    ''' compared to the integer cases by implicit conversion, and text outside 1 to 38 matches no
    ''' case, so nothing changes and the picture stays still.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Select Case Label8.Text
            Case 1
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0002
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
            Case 38
                PictureBox1.Image = My.Resources._13514VZ92P_1X27_frame_0001
                Label8.Text = 1
        End Select
    End Sub

    ''' <summary>
    ''' Runs in two phases keyed on the button caption. The scan phase changes the caption to the
    ''' second phase's text, so the next click saves instead of scanning again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Button1.Text = "掃描" Then
            Panel1.Visible = True
            PictureBox1.Visible = True
            CheckedListBox2.Visible = True
            Timer1.Enabled = True
            Label2.Text = "掃描中......"
            ' The scan runs on the UI thread, so the panel and timer only show progress because
            ' GetFileList calls DoEvents between directories.
            For Each a In CheckedListBox1.CheckedIndices

                Dim drive As Object = CheckedListBox1.Items(a)
                ' Undoes the labels built in Form3_Load, turning a drive label back into a bare
                ' letter such as "C:". A backslash is then appended to form the root path.
                drive = Replace(drive, "本機磁碟(", "")
                drive = Replace(drive, ")", "")
                drive = Replace(drive, "卸除式磁碟(", "")
                drive = drive.ToString.TrimEnd("/"c)
                GetFileList(drive & "\", "*.mp3", CheckedListBox2, True)
            Next
            Panel1.Visible = False
            Timer1.Enabled = False
            Button1.Text = "確定"
            Label2.Text = "請選擇要保留的音樂資料夾"
        Else
            Dim folders As Object
            For Each a In CheckedListBox2.CheckedIndices
                Dim item As Object = CheckedListBox2.Items(a)
                ' Builds one line per checked folder, each ending in a newline, in the order the
                ' folders appear in the list.
                folders = folders & item & vbNewLine
            Next
            ' Overwrites any earlier list, since the append argument is False.
            My.Computer.FileSystem.WriteAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", folders, False)
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Adds to the given list the folder of each file in the directory that matches the pattern.
    ''' When recursion is on, it then walks the subdirectories depth first. The arguments are passed
    ''' ByRef but are never reassigned here.
    ''' </summary>
    Sub GetFileList(ByRef 路徑 As String, ByRef 檔名 As String, ByRef 接收容器 As CheckedListBox, Optional ByRef 深度搜尋 As Boolean = False)

        ' Any exception, such as access being denied, abandons the rest of this directory,
        ' including subdirectories not yet visited, while the calling level goes on with its
        ' remaining siblings.
        Try '需要catch來排除讀取異常
            For Each file As String In My.Computer.FileSystem.GetFiles(路徑, FileIO.SearchOption.SearchTopLevelOnly, 檔名)
                ' Keeps the file's folder by dropping the last path segment. "C:\Music\a.mp3"
                ' gives "C:\Music". A file in a drive root gives "C:" without a trailing
                ' backslash.
                ' Folders with "/", as GetDirectories gives them under Mono, are split the same way.
                Dim folders As String() = Split(Replace(file.ToString, "/", "\"), "\")
                Dim final As String = ""
                ' Joins all segments except the last two with backslashes, then appends the
                ' second-to-last one. For "D:\A\B\x.mp3" the split gives four parts, i runs from 0
                ' to 1, and the result is "D:\A\B".
                For i = 0 To folders.Length - 3
                    final = final & folders(i).ToString & "\"
                Next
                final = final & folders(folders.Length - 2).ToString
                ' Only the last list entry is checked for a duplicate. All matches in one
                ' directory give the same folder and are handled together before any recursion, so
                ' each directory visited adds at most one entry.
                If 接收容器.Items.Count = 0 Then
                    接收容器.Items.Add(final)
                Else
                    If 接收容器.Items(接收容器.Items.Count - 1) = final Then

                    Else
                        接收容器.Items.Add(final)
                    End If
                End If
            Next
            ' Lets pending messages, including Timer1 ticks, run once per directory so the form
            ' repaints during a long scan.
            My.Application.DoEvents()
            If 深度搜尋 Then
                For Each a As String In My.Computer.FileSystem.GetDirectories(路徑)
                    Dim attributes As FileAttribute = GetAttr(a.ToString)
                    ' Skips the Windows and Program Files folders by exact string match against
                    ' the environment values, so a difference in letter case or a trailing
                    ' backslash would not match.
                    If a.ToString <> Environ("windir") And a.ToString <> Environ("programfiles") Then
                        ' Not binds before And, so this test is nonzero, and the folder is
                        ' searched, only when the System attribute bit is clear.
                        If Not attributes And FileAttribute.System Then
                            GetFileList(a.ToString, 檔名, 接收容器, 深度搜尋)
                        End If
                    End If
                Next
            End If
        Catch
        End Try
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists only fixed and removable drives, and leaves out network, optical and other drive
        ' types. Each entry wraps the drive letter, with its backslash removed, in a label that
        ' Button1_Click strips off again.
        For Each Drive In My.Computer.FileSystem.Drives
            Dim Info As IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(Drive.Name)
            If Info.DriveType = IO.DriveType.Fixed Then
                CheckedListBox1.Items.Add("本機磁碟(" & Replace(Drive.Name, "\", "") & ")")
            ElseIf Info.DriveType = IO.DriveType.Removable Then
                CheckedListBox1.Items.Add("卸除式磁碟(" & Replace(Drive.Name, "\", "") & ")")
            End If
        Next
    End Sub
End Class
