''' <summary>
''' Form1.edit_Click fills ComboBox1 with the music folders, ListBox1 with the playlist files and
''' ComboBox2 / ComboBox3 with their names, in the same order as ListBox1.
''' </summary>
Public Class Form8
    ''' <summary>
    ''' Rewrites folder list.txt without the chosen folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Dim FILE_NAME As String = Environ("APPDATA") & "\Music Plaza\folder list.txt"
        Dim lines As String() = Split(My.Computer.FileSystem.ReadAllText(FILE_NAME, System.Text.Encoding.GetEncoding("BIG5")), vbCrLf)
        Dim folders As String = ""
        For i = 0 To lines.Length - 1
            If Trim(lines(i)) <> "" And lines(i) <> ComboBox1.Text Then
                folders = folders & lines(i) & vbCrLf
            End If
        Next
        My.Computer.FileSystem.WriteAllText(FILE_NAME, folders, False)
        ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer = ComboBox2.SelectedIndex
        If i < 0 Then Exit Sub
        My.Computer.FileSystem.DeleteFile(ListBox1.Items(i))
        ListBox1.Items.RemoveAt(i)
        ComboBox2.Items.RemoveAt(i)
        ComboBox3.Items.RemoveAt(i)
    End Sub

    ''' <summary>
    ''' Renames the chosen playlist file to the typed name; the lists keep their order and show the
    ''' new name.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer = ComboBox3.SelectedIndex
        If i < 0 Then Exit Sub
        If Trim(TextBox1.Text) = "" Then
            MsgBox("請輸入有效名稱")
            Exit Sub
        End If
        My.Computer.FileSystem.RenameFile(ListBox1.Items(i), TextBox1.Text & ".txt")
        ListBox1.Items(i) = Environ("APPDATA") & "\Music Plaza\playlist\" & TextBox1.Text & ".txt"
        ComboBox2.Items(i) = TextBox1.Text
        ComboBox3.Items(i) = TextBox1.Text
        TextBox1.Text = ""
    End Sub
End Class
