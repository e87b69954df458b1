' Steps picture sequences and a transfer-rate readout on the form, keeping each counter as a
' label's text rather than in a variable. picadd moves the Label25 counter forward or back around
' a ring of 19 resource images shown in PictureBox12. PictureBox16 clicks advance the gn counter
' through images g2 to g7 and then hide both boxes. PictureBox17 switches ptype between two text
' states, and Timer12 divides ProgressBar1's value by its tick count to show a rate in Label35.
Imports System
Imports WMPLib
Imports Microsoft
Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts Timer12 ticks. It has no declared type, so it is an Object that starts as Nothing,
    ''' and the first `+= 1` makes it 1. Because it only grows, the rate built from it is an average
    ''' over all ticks counted so far.
    ''' </summary>
    Public dtime
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Its text is the step counter for the PictureBox16 sequence. Only the exact strings "1" to
    ''' "7" have any effect.
    ''' </summary>
    Friend WithEvents gn As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Its text is the state flag that PictureBox17 toggles. The value "normal" is compared
    ''' exactly, and any other text counts as the other state.
    ''' </summary>
    Friend WithEvents ptype As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label

#Region "addingpics"
    ''' <summary>
    ''' True steps forward and False steps back. Afterwards Label25 holds k and PictureBox12 shows
    ''' image _k, so the label always names the image on screen. Both directions wrap: forward from
    ''' 19 goes to _1 and 1, and backward from 1 goes to _19 and 19.
    ''' </summary>
    Public Sub picadd(ByVal bool As Boolean)
        If bool = True Then
            ' Case labels are integers, so the label text is compared numerically. "05" therefore
            ' matches Case 5. Text outside 1 to 19 matches no case and leaves the image and
            ' counter unchanged.
            Select Case Label25.Text
                Case 1
                    PictureBox12.Image = My.Resources.Resources._2
                    ' Val reads the current text as a number so it can be incremented. The sum is
                    ' written back as text, which makes the label both the state and the display.
                    Label25.Text = Val(Label25.Text) + 1
                Case 2
                    PictureBox12.Image = My.Resources.Resources._3
                    Label25.Text = Val(Label25.Text) + 1
                Case 3
                    PictureBox12.Image = My.Resources.Resources._4
                    Label25.Text = Val(Label25.Text) + 1
                Case 4
                    PictureBox12.Image = My.Resources.Resources._5
                    Label25.Text = Val(Label25.Text) + 1
                Case 5
                    PictureBox12.Image = My.Resources.Resources._6
                    Label25.Text = Val(Label25.Text) + 1
                Case 6
                    PictureBox12.Image = My.Resources.Resources._7
                    Label25.Text = Val(Label25.Text) + 1
                Case 7
                    PictureBox12.Image = My.Resources.Resources._8
                    Label25.Text = Val(Label25.Text) + 1
                Case 8
                    PictureBox12.Image = My.Resources.Resources._9
                    Label25.Text = Val(Label25.Text) + 1
                Case 9
                    PictureBox12.Image = My.Resources.Resources._10
                    Label25.Text = Val(Label25.Text) + 1
                Case 10
                    PictureBox12.Image = My.Resources.Resources._11
                    Label25.Text = Val(Label25.Text) + 1
                Case 11
                    PictureBox12.Image = My.Resources.Resources._12
                    Label25.Text = Val(Label25.Text) + 1
                Case 12
                    PictureBox12.Image = My.Resources.Resources._13
                    Label25.Text = Val(Label25.Text) + 1
                Case 13
                    PictureBox12.Image = My.Resources.Resources._14
                    Label25.Text = Val(Label25.Text) + 1
                Case 14
                    PictureBox12.Image = My.Resources.Resources._15
                    Label25.Text = Val(Label25.Text) + 1
                Case 15
                    PictureBox12.Image = My.Resources.Resources._16
                    Label25.Text = Val(Label25.Text) + 1
                Case 16
                    PictureBox12.Image = My.Resources.Resources._17
                    Label25.Text = Val(Label25.Text) + 1
                Case 17
                    PictureBox12.Image = My.Resources.Resources._18
                    Label25.Text = Val(Label25.Text) + 1
                Case 18
                    PictureBox12.Image = My.Resources.Resources._19
                    Label25.Text = Val(Label25.Text) + 1
                Case 19
                    PictureBox12.Image = My.Resources.Resources._1
                    Label25.Text = 1
            End Select
        Else
            ' Backward branch. Case 2 sets 1 directly instead of subtracting, and Case 1 wraps to
            ' 19. For example, "3" becomes image _2 and label 2.
            Select Case Label25.Text
                Case 3
                    PictureBox12.Image = My.Resources.Resources._2
                    Label25.Text = Val(Label25.Text) - 1
                Case 4
                    PictureBox12.Image = My.Resources.Resources._3
                    Label25.Text = Val(Label25.Text) - 1
                Case 5
                    PictureBox12.Image = My.Resources.Resources._4
                    Label25.Text = Val(Label25.Text) - 1
                Case 6
                    PictureBox12.Image = My.Resources.Resources._5
                    Label25.Text = Val(Label25.Text) - 1
                Case 7
                    PictureBox12.Image = My.Resources.Resources._6
                    Label25.Text = Val(Label25.Text) - 1
                Case 8
                    PictureBox12.Image = My.Resources.Resources._7
                    Label25.Text = Val(Label25.Text) - 1
                Case 9
                    PictureBox12.Image = My.Resources.Resources._8
                    Label25.Text = Val(Label25.Text) - 1
                Case 10
                    PictureBox12.Image = My.Resources.Resources._9
                    Label25.Text = Val(Label25.Text) - 1
                Case 11
                    PictureBox12.Image = My.Resources.Resources._10
                    Label25.Text = Val(Label25.Text) - 1
                Case 12
                    PictureBox12.Image = My.Resources.Resources._11
                    Label25.Text = Val(Label25.Text) - 1
                Case 13
                    PictureBox12.Image = My.Resources.Resources._12
                    Label25.Text = Val(Label25.Text) - 1
                Case 14
                    PictureBox12.Image = My.Resources.Resources._13
                    Label25.Text = Val(Label25.Text) - 1
                Case 15
                    PictureBox12.Image = My.Resources.Resources._14
                    Label25.Text = Val(Label25.Text) - 1
                Case 16
                    PictureBox12.Image = My.Resources.Resources._15
                    Label25.Text = Val(Label25.Text) - 1
                Case 17
                    PictureBox12.Image = My.Resources.Resources._16
                    Label25.Text = Val(Label25.Text) - 1
                Case 18
                    PictureBox12.Image = My.Resources.Resources._17
                    Label25.Text = Val(Label25.Text) - 1
                Case 19
                    PictureBox12.Image = My.Resources.Resources._18
                    Label25.Text = Val(Label25.Text) - 1
                Case 1
                    PictureBox12.Image = My.Resources.Resources._19
                    Label25.Text = 19
                Case 2
                    PictureBox12.Image = My.Resources.Resources._1
                    Label25.Text = 1
            End Select
        End If
    End Sub
#End Region
#Region "play point"
    Private Sub playpoint_Click(sender As System.Object, e As System.EventArgs) Handles playpoint.Click

    End Sub
#End Region
#Region "mouse moves"
    Private Sub PictureBox12_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseMove

    End Sub
#End Region
#Region "4 Elementes"
    Private Sub PictureBox14_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox14.Click

    End Sub
    Private Sub PictureBox13_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox13.Click

    End Sub
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Each click moves one step: gn "3" shows g4 and sets gn to "4". At "7" both boxes are hidden
    ''' and gn stays "7", so later clicks change nothing until gn is set again.
    ''' </summary>
    Private Sub PictureBox16_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox16.Click
        Select Case gn.Text
            Case "1"
                PictureBox15.Image = My.Resources.g2
                gn.Text = "2"
            Case "2"
                PictureBox15.Image = My.Resources.g3
                gn.Text = "3"
            Case "3"
                PictureBox15.Image = My.Resources.g4
                gn.Text = "4"
            Case "4"
                PictureBox15.Image = My.Resources.g5
                gn.Text = "5"
            Case "5"
                PictureBox15.Image = My.Resources.g6
                gn.Text = "6"
            Case "6"
                PictureBox15.Image = My.Resources.g7
                gn.Text = "7"
            Case "7"
                PictureBox15.Visible = False
                PictureBox16.Visible = False
        End Select
    End Sub
    Private Sub PictureBox17_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox17.Click
        ' Any text other than "normal", including an empty label, takes the Else branch and resets
        ' to "normal". Two clicks starting from "normal" therefore return to it.
        If ptype.Text = "normal" Then
            PictureBox17.Image = My.Resources.repeat
            ptype.Text = "repeat"
        Else
            PictureBox17.Image = My.Resources.normal
            ptype.Text = "normal"
        End If
    End Sub
    ''' <summary>
    ''' Each tick computes ProgressBar1.Value divided by the ticks counted so far. With Value 1 and
    ''' dtime 2 the result is 0.5, giving 500 and "500 KB/S". With Value 3 and dtime 2 the result is
    ''' 1.5, giving 1500 and "1.5 MB/S".
    ''' </summary>
    Private Sub Timer12_Tick(sender As System.Object, e As System.EventArgs) Handles Timer12.Tick
        dtime += 1
        ' The first increment above makes dtime at least 1 before this division runs.
        Dim spdb As Single = ((ProgressBar1.Value / dtime))
        Dim spdbk As Single = spdb * 1000
        ' spdM equals spdb unscaled, so the else branch shows the raw quotient once the scaled
        ' value reaches 1000.
        Dim spdM As Single = spdb
        If spdbk < 1000 Then
            ' Mid keeps only the first three characters of the number's text, so 123.4 shows as
            ' "123" and 12.5 as "12.".
            Label35.Text = Mid(spdbk, 1, 3) & " KB/S"
        Else
            Label35.Text = Mid(spdM, 1, 3) & " MB/S"
        End If
    End Sub
    Private Sub PictureBox18_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox18.Click
        ' The form is hidden rather than closed, so its label counters, dtime and Timer12 keep
        ' their state while mini is shown.
        Me.Hide()
        mini.Show()
    End Sub
#End Region
#Region "Cell mouse Down"
    Private Sub DataGridView1_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown

    End Sub
#End Region
End Class
