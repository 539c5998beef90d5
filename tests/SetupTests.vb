Imports System.IO
Imports main

''' <summary>
''' Tests of the setup window's part downloads, its connection check, and the downloader itself.
''' Each test runs against its own download server.
''' </summary>
Public Class SetupTests
    Inherits MachineTest

    ''' <summary>Setup fetches its three parts whole, one a timer tick, then stands at step 4.</summary>
    <Fact>
    Public Sub Setup_fetches_its_parts()
        ' The parts are removed first, so none counts as fetched today and each one is really
        ' downloaded.
        For Each name As String In {"MySql.Data.dll", "Ionic.zip.dll", "database.zip"}
            File.Delete(Application.StartupPath & "\" & name)
        Next
        ' 100000 bytes takes many 8192-byte reads, so the copy loop is exercised across chunks.
        ' Bytes seeds its generator with the count, so equal counts give equal data.
        server.Files("/backup/MySql.Data.dll") = Bytes(100000)
        server.Files("/backup/Ionic.zip.dll") = Bytes(20000)
        server.Files("/qacc/database.zip") = Bytes(3000)
        Dim form As setup = main.My.MyProject.Forms.setup
        CallMember(form, "setup_Load", form, EventArgs.Empty)
        CallMember(form, "setup_Shown", form, EventArgs.Empty)
        ' One part is fetched per tick. Turning the timer off after each tick keeps a real tick
        ' from running a step in between.
        For tick As Integer = 1 To 3
            CallMember(form, "Timer1_Tick", form, EventArgs.Empty)
            form.Timer1.Enabled = False
        Next
        ' The step number is 4 after three ticks, and 2 after one tick in
        ' Part_fetched_today_is_kept, so it rises by one per tick.
        Assert.Equal(4, GetField(form, "jobstep"))
        Assert.Equal(server.Files("/backup/MySql.Data.dll"), File.ReadAllBytes(Application.StartupPath & "\MySql.Data.dll"))
        Assert.Equal(server.Files("/backup/Ionic.zip.dll"), File.ReadAllBytes(Application.StartupPath & "\Ionic.zip.dll"))
        Assert.Equal(server.Files("/qacc/database.zip"), File.ReadAllBytes(Application.StartupPath & "\database.zip"))
    End Sub

    ''' <summary>A part fetched today is kept; the server need not have it.</summary>
    <Fact>
    Public Sub Part_fetched_today_is_kept()
        ' A file written now carries today's date, so the tick keeps it and moves on, even though
        ' the server has no such file.
        File.WriteAllText(Application.StartupPath & "\MySql.Data.dll", "today")
        Dim form As setup = main.My.MyProject.Forms.setup
        CallMember(form, "setup_Shown", form, EventArgs.Empty)
        CallMember(form, "Timer1_Tick", form, EventArgs.Empty)
        form.Timer1.Enabled = False
        Assert.Equal(2, GetField(form, "jobstep"))
        Assert.Equal("today", File.ReadAllText(Application.StartupPath & "\MySql.Data.dll"))
    End Sub

    ''' <summary>Without an answer from the download server, the download button does nothing.</summary>
    <Fact>
    Public Sub No_connection_leaves_download_button_idle()
        ' FreePort hands back a port that was just released and has nothing listening. The request
        ' is refused with no response, and the check gives False.
        backupserverUrl = "http://127.0.0.1:" & TestServer.FreePort() & "/backup/"
        Assert.False(New WebFileDownloader().IsConnectedToInternet)
        Dim form As Form1 = main.My.MyProject.Forms.Form1
        form.downloadBtn_enable(True)
        CallMember(form, "PictureBox8_Click", form, EventArgs.Empty)
        Assert.False(form.Timer1.Enabled)
        Assert.True(form.PictureBox8.Enabled)
    End Sub

    ''' <summary>A download reports its size and progress and arrives whole; a missing file fails and leaves nothing.</summary>
    <Fact>
    Public Sub Download_reports_progress_or_fails()
        server.Files("/backup/part.bin") = Bytes(50000)
        Dim downloader As New WebFileDownloader
        Dim size, received As Long
        Dim failure As Exception = Nothing
        ' The handlers run inside the download call, so size and received are already set when the
        ' call returns.
        AddHandler downloader.FileDownloadSizeObtained, Sub(s) size = s
        AddHandler downloader.AmountDownloadedChanged, Sub(r) received = r
        AddHandler downloader.FileDownloadFailed, Sub(ex) failure = ex
        Dim target As String = Path.GetTempFileName()
        Assert.True(downloader.DownloadFileWithProgress(backupserverUrl & "part.bin", target))
        Assert.Equal(50000, size)
        Assert.Equal(50000, received)
        Assert.Equal(server.Files("/backup/part.bin"), File.ReadAllBytes(target))
        File.Delete(target)
        Assert.False(downloader.DownloadFileWithProgress(backupserverUrl & "missing.bin", target))
        Assert.IsType(Of Net.WebException)(failure)
        Assert.False(File.Exists(target))
    End Sub

End Class
