''' <summary>
''' The mini player. Form1 hides itself and shows this form (PictureBox18_Click); every control
''' here works through Form1's default instance.
''' </summary>
Public Class mini
    ''' <summary>
    ''' Shows the current song name, and on the middle button the action it offers: pause while
    ''' playing, play otherwise (Form1.playstate holds "play" or "pause").
    ''' </summary>
    Sub ShowSong()
        Label1.Text = Form1.songname.Text
        If Form1.playstate.Text = "play" Then
            PictureBox2.Image = My.Resources.pause_l
        Else
            PictureBox2.Image = My.Resources.play
        End If
    End Sub

    ' Form1's song and play state, followed while the mini player is shown: a song that ends
    ' goes on to the next one without a click here.
    Private WithEvents song As Label = Form1.songname
    Private WithEvents state As Label = Form1.playstate

    Private Sub song_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles song.TextChanged, state.TextChanged
        If Me.Visible Then
            ShowSong()
        End If
    End Sub

    ' Show after Hide does not raise Shown again, so the refresh follows VisibleChanged.
    Private Sub mini_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ShowSong()
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Form1.prev()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Form1.play()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Form1.nextsong()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
