Imports System.IO
Imports main

''' <summary>
''' Tests of Form1's first step: which parts it marks as present when it opens, the language switch,
''' fetching parts by hand, and the download tick.
''' </summary>
Public Class Step1Tests
    Inherits MachineTest

    ''' <summary>The parts already there are marked; the others are not.</summary>
    <Fact>
    Public Sub Marks_parts_already_there()
        ' With these two services listed and only the shop installer in the download folder, the
        ' runtime part is the one left unmarked.
        File.WriteAllLines("services.txt", {"MySQL55", "UltraViewService"})
        ' A file written now is dated today, which is what makes it count as already fetched.
        File.WriteAllText(DownloadLocation & "QaccSetup.msi", "fetched today")
        Dim form As Form1 = main.My.MyProject.Forms.Form1
        ' The images are taken before the form opens. NotSame below means the form replaced a
        ' mark, and Same means it left PictureBox7 as it was.
        Dim before() As Image = {form.PictureBox6.Image, form.PictureBox7.Image, form.PictureBox11.Image, form.PictureBox13.Image}
        form = OpenForm1()
        Assert.Equal("Setup Setup QACC", form.Label1.Text)
        Assert.True(HaveMySql)
        Assert.False(HaveCrystal)
        Assert.NotSame(before(0), form.PictureBox6.Image)
        Assert.Same(before(1), form.PictureBox7.Image)
        Assert.NotSame(before(2), form.PictureBox11.Image)
        Assert.NotSame(before(3), form.PictureBox13.Image)
        Assert.True(form.PictureBox6.Visible And form.PictureBox7.Visible And form.PictureBox11.Visible And form.PictureBox13.Visible)
    End Sub

    ''' <summary>An installer fetched on another day does not count as there.</summary>
    <Fact>
    Public Sub Installer_from_another_day_is_not_there()
        File.WriteAllText(DownloadLocation & "QaccSetup.msi", "old")
        ' Only the date differs from the previous test, and that alone makes checkSHopProgram give
        ' False.
        File.SetLastWriteTime(DownloadLocation & "QaccSetup.msi", Now.AddDays(-1))
        Dim form As Form1 = OpenForm1()
        Assert.False(HaveMySql)
        Assert.False(form.checkSHopProgram())
    End Sub

    ''' <summary>Unticking CheckBox2 swaps the download button for the addresses, and back.</summary>
    <Fact>
    Public Sub Fetch_parts_by_hand()
        Dim form As Form1 = OpenForm1()
        ' Unticking disables the download label and enables PictureBox14, the button that shows
        ' the download addresses.
        form.CheckBox2.Checked = False
        Assert.False(form.Label12.Enabled)
        Assert.True(form.PictureBox14.Enabled)
        ' With the box unticked, the download click starts no timer.
        CallMember(form, "PictureBox8_Click", form, EventArgs.Empty)
        Assert.False(form.Timer1.Enabled)
        ' PictureBox14 swaps Panel1 for Panel4, whose text lists the address of each part. Button1
        ' swaps them back.
        CallMember(form, "PictureBox14_Click", form, EventArgs.Empty)
        Assert.True(form.Panel4.Visible)
        Assert.False(form.Panel1.Visible)
        Assert.Contains("https://cdn.mysql.com//Downloads/MySQL-5.5/mysql-5.5.28-winx64.msi", form.RichTextBox1.Text)
        Assert.Contains("https://ultraviewer.net/en/UltraViewer_setup_6.2_en.exe", form.RichTextBox1.Text)
        CallMember(form, "Button1_Click", form, EventArgs.Empty)
        Assert.True(form.Panel1.Visible)
        form.CheckBox2.Checked = True
        Assert.True(form.Label12.Enabled)
        Assert.False(form.PictureBox14.Enabled)
    End Sub

    ''' <summary>The flag switches the texts to English and back to Thai, the dialogs' too.</summary>
    <Fact>
    Public Sub Language_flag_switches_texts()
        Dim form As Form1 = OpenForm1()
        Dim thai As String = form.Label12.Text
        ' Each click on PictureBox15 flips lang between us-us and th-th and resets the texts of
        ' the form's controls.
        CallMember(form, "PictureBox15_Click", form.PictureBox15, EventArgs.Empty)
        Assert.Equal("us-us", lang)
        Assert.Equal("Download", form.Label12.Text)
        Assert.Equal("Download and install automatically", form.CheckBox2.Text)
        Assert.Equal("Step 1: Download the programs", form.Label4.Text)
        Assert.Equal("Finish", form.Label11.Text)
        Dim ask As msgfrmask = main.My.MyProject.Forms.msgfrmask
        ' msgfrmask reads the msg fields when it loads, so loading it after the switch shows Msg7
        ' and Msg9 in English.
        CallMember(ask, "msgfrmask_Load", ask, EventArgs.Empty)
        Assert.Equal("Try again", ask.Label4.Text)
        Assert.Equal("The database user name or password is wrong", ask.Label2.Text)
        CallMember(form, "PictureBox15_Click", form.PictureBox15, EventArgs.Empty)
        Assert.Equal("th-th", lang)
        ' Switching back restores the exact Thai text the form first showed.
        Assert.Equal(thai, form.Label12.Text)
        Assert.Equal("ดาวน์โหลด", form.Label12.Text)
    End Sub

    ''' <summary>One tick downloads each missing part whole, skips the one found, and marks them.</summary>
    <Fact>
    Public Sub Downloads_missing_parts()
        ' The server offers no runtime installer. HaveCrystal is set true below, so that part is
        ' skipped rather than failing.
        server.Files("/backup/mysql-5.5.28-winx64.msi") = Bytes(70000)
        server.Files("/backup/UltraViewer_setup_6.2_en.exe") = Bytes(5000)
        server.Files("/qacc/QaccSetup.msi") = Bytes(20000)
        Dim form As Form1 = OpenForm1()
        Dim before As Image = form.PictureBox7.Image
        CallMember(form, "PictureBox8_Click", form, EventArgs.Empty)
        form.Timer1.Enabled = False
        HaveCrystal = True
        ' The click is made only for the state it sets up: the timer is turned off, and the test
        ' puts JobStep at 4 by hand.
        SetField(form, "JobStep", 4)
        Tick(form)
        ' The single tick fetches every missing part and moves JobStep from 4 to 8.
        Assert.Equal(8, GetField(form, "JobStep"))
        Assert.Equal(server.Files("/backup/mysql-5.5.28-winx64.msi"), File.ReadAllBytes(DownloadLocation & "mysql-5.5.28-winx64.msi"))
        Assert.Equal(server.Files("/backup/UltraViewer_setup_6.2_en.exe"), File.ReadAllBytes(DownloadLocation & "UltraViewer_setup_6.2_en.exe"))
        Assert.Equal(server.Files("/qacc/QaccSetup.msi"), File.ReadAllBytes(DownloadLocation & "QaccSetup.msi"))
        Assert.False(File.Exists(DownloadLocation & "CRRuntime_64bit_13_0_20.msi"))
        Assert.Same(before, form.PictureBox7.Image)
        Assert.Equal(form.ProgressBar1.Maximum, form.ProgressBar1.Value)
    End Sub

End Class
