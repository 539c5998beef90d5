Imports MySql.Data.MySqlClient
Public Class mysqlfrm

    Private Sub mysqlfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Label5 is the cancel button and takes its text from Msg8. initializemsg must therefore
        ' have run before this window loads, or the label is left blank.
        Label5.Text = Msg8

        With Label4
            .BackColor = Color.Transparent
            ' As in msgfrmandquit, the label becomes a child of its picture so the transparent
            ' back color shows the picture behind it. Location is then relative to the picture.
            .Parent = PictureBox3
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
    ''' Tries the user name and password on the database server of this machine. When they open a
    ''' connection the install uses them; when they do not, MysqlUsername stays empty and Form1 asks again.
    ''' </summary>
    Public Sub check_login()
        Dim builder As New MySqlConnectionStringBuilder
        ' Only the user name and password come from the window; the server is always this machine,
        ' on port 3306.
        builder.Server = "localhost"
        builder.Port = 3306
        builder.UserID = TextBox1.Text
        builder.Password = TextBox2.Text
        ' Cleared before the try, so any failed attempt reports failure, even one that follows an
        ' earlier good one.
        MysqlUsername = ""
        Try
            Using conn As New MySqlConnection(builder.ConnectionString)
                ' Opening the connection is the whole check. Using closes it at once, and any
                ' failure jumps to the empty Catch.
                conn.Open()
            End Using
            ' Reached only after Open succeeds, so the name and password handed to Form1 are a
            ' pair that worked. After a failure, Form1 keeps its earlier values (root, in the
            ' test).
            MysqlUsername = TextBox1.Text
            Form1.rootname = TextBox1.Text
            Form1.RootPassword = TextBox2.Text
        Catch ex As Exception

        End Try
        ' The window closes on either outcome, and the caller reads MysqlUsername to learn which.
        Me.Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        check_login()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        check_login()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, as msgfrmask's cancel button does.
    ''' </summary>
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        End
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        End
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

    Private Sub Label5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Label5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
End Class
