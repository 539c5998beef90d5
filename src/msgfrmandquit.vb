''' <summary>
''' Shows a message window whose only control is a close button, drawn as Label4 over PictureBox3.
''' On load, Label4 becomes a child of the picture with a transparent back color, because a
''' transparent control shows only its parent through it. The label is then placed at 5,5 inside the
''' picture. A click on either control closes the window, and hovering over either shows the hand
''' cursor. No dialog result is set, so the caller learns only that the window has closed.
''' </summary>
Public Class msgfrmandquit

    Private Sub msgfrmandquit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Label2, Label3 and Label4 are filled by the caller before ShowDialog.
        With Label4
            .BackColor = Color.Transparent
            .Parent = PictureBox3
            .Location = New Point(5, 5)
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' The button only closes the window; the caller decides whether the setup ends.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub Label4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Label4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
End Class
