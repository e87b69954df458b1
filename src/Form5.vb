Public Class Form5
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Read through the bytes, so the picture file is not held open.
            Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(OpenFileDialog1.FileName)
            PictureBox1.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(bytes))
            Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the chosen picture as JPEG at Form6.loc and shows it as the cover in Form1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The JPEG goes out as bytes, because Bitmap.Save with a backslash path fails under Mono.
        Dim ms As New IO.MemoryStream()
        Dim bmp As New Drawing.Bitmap(PictureBox1.Image)
        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        My.Computer.FileSystem.WriteAllBytes(Form6.loc, ms.ToArray(), False)
        ms.Close()
        Form1.PictureBox8.Image = bmp
        Form1.PictureBox2.Image = New Drawing.Bitmap(bmp)
        Me.Close()
    End Sub
End Class
