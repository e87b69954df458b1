Public Class Form4
    ''' <summary>
    ''' Lists the .mp3 songs of every folder in folder list.txt (one folder a line, BIG5, blank
    ''' lines skipped).
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim list As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\folder list.txt", System.Text.Encoding.GetEncoding("BIG5"))
        Dim folders As String() = Split(list, vbCrLf)
        For i = 0 To folders.Length - 1
            If Trim(folders(i)) <> "" Then
                Form1.GetFileList(folders(i), "*.mp3", CheckedListBox1, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends the checked songs to the open playlist (Form1.Label28 names it) and shows them in
    ''' Form1's open playlist, each row just before the trailing "+ 新增歌曲" row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim name As String = Form1.Label28.Text
        Dim file As String = Environ("APPDATA") & "\Music Plaza\playlist\" & name & ".txt"
        For Each a In CheckedListBox1.CheckedIndices
            Dim song As String = CheckedListBox1.Items(a)
            My.Computer.FileSystem.WriteAllText(file, vbCrLf & song, True)
            ' The "+ 新增歌曲" row sits at the index equal to the song count, so after the Add it
            ' is at Count - 1, where the new row goes.
            Form1.ListBox7.Items.Add(song)
            Dim k As String() = Split(song, "\")
            Form1.DataGridView5.Rows.Insert(Form1.ListBox7.Items.Count - 1, Replace(k(k.Length - 1), ".mp3", ""))
        Next
        Form1.Label27.Text = name & vbNewLine & Form1.ListBox7.Items.Count & "首歌曲"
        Me.Close()
    End Sub
End Class
