''' <summary>
''' Lets the user choose the download folder. The text box starts at Form1.dpath, and Button1
''' browses from whatever the box holds. Button2 writes the folder to setting.txt, hands it to Form1
''' and creates it.
''' </summary>
Public Class Form7
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Form1.dpath
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            TextBox1.Text = Replace(TextBox1.Text, "/", "\")
        End If
    End Sub

    ''' <summary>
    ''' The download folder is the first line of setting.txt; any other lines are kept.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim file As String = Environ("APPDATA") & "\Music Plaza\setting.txt"
        Dim line As String() = Split(My.Computer.FileSystem.ReadAllText(file, System.Text.Encoding.GetEncoding("BIG5")), vbCrLf)
        line(0) = TextBox1.Text
        My.Computer.FileSystem.WriteAllText(file, Join(line, vbCrLf), False)
        Form1.dpath = TextBox1.Text
        My.Computer.FileSystem.CreateDirectory(TextBox1.Text)
        Me.Close()
    End Sub
End Class
