''' <summary>
''' A two-choice prompt that fills its labels from Msg7, Msg8 and Msg9 on load and overlays two
''' labels on two picture boxes, so each label and its picture act as one button. Clicking Label5 or
''' PictureBox4 ends the whole program. Clicking Label4 or PictureBox3 closes this form and then
''' opens mysqlfrm as a modal dialog. Hovering over any of these controls shows a hand cursor, and
''' leaving restores the default.
''' </summary>
Public Class msgfrmask

    Private Sub msgfrmask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label4.Text = Msg7
        Label5.Text = Msg8
        Label2.Text = Msg9
        Label3.Text = ""

        With Label4
            ' A transparent back colour only shows the control's parent, so the label is moved
            ' into the picture box to let the image show through instead of the form.
            .BackColor = Color.Transparent
            .Parent = PictureBox3
            ' After reparenting, this point is measured from the picture box's corner, not the
            ' form's.
            .Location = New Point(5, 5)
            .BringToFront()
        End With

        With Label5
            .BackColor = Color.Transparent
            .Parent = PictureBox4
            .Location = New Point(5, 5)
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' End stops the program at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        End
    End Sub

    Private Sub Label5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Label5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        End
    End Sub

    Private Sub PictureBox4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' Close does not stop this handler, so the next line still runs, and ShowDialog waits here
        ' until mysqlfrm is closed.
        Me.Close()
        mysqlfrm.ShowDialog()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
        mysqlfrm.ShowDialog()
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
