Imports System.Threading
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.IO
Imports System.Reflection
Imports System.Security.AccessControl
''' <summary>
''' Runs a multi-step setup as a state machine. Timer1_Tick dispatches on JobStep, and each step
''' either finishes its work and re-arms Timer1, or starts a download whose completion handler
''' advances JobStep and re-arms Timer1. Installs that run on a background thread report back
''' through the processing flag, which later steps poll. The three wizard screens are panels that
''' the prepare_step procedures swap in.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' When debug is True, the start click jumps straight to the update check at step 14 with
    ''' forced downloads, and Form1_Shown points FwAApPath and updatePath at a local build folder.
    ''' </summary>
    Dim debug As Boolean = False
    ''' <summary>
    ''' FwAApPath is the full path of the installed product's executable. It is the program
    ''' authorized in the firewall at step 13, and check_version reads the installed version from
    ''' it. preinit sets it.
    ''' </summary>
    Dim FwAApPath As String = ""
    ''' <summary>
    ''' incomplete is set when the database server install or its instance configuration fails. Step
    ''' 8 reads it to send the user back to the first screen.
    ''' </summary>
    Dim incomplete As Boolean = False
    Dim lastfile As Boolean

    ''' <summary>
    ''' ctrlpress is set when Ctrl is held while starting. It bypasses the "already downloaded
    ''' today" shortcut in every download routine, so each file is fetched again.
    ''' </summary>
    Dim ctrlpress As Boolean = False
    ''' <summary>
    ''' processing is True while an install runs on a background thread. Steps 9 and 11 keep
    ''' re-arming Timer1 until it returns to False.
    ''' </summary>
    Dim processing As Boolean = False
    ''' <summary>
    ''' HaveProgram lets step 4 skip the product download. HaveUltraviewer lets step 4 skip the
    ''' remote-access download and step 12 skip its install.
    ''' </summary>
    Dim HaveProgram As Boolean = False
    Dim HaveUltraviewer As Boolean
    ''' <summary>
    ''' ServiceName is the Windows service name handed to the instance configuration tool in
    ''' initialize_server.
    ''' </summary>
    Dim ServiceName As String = "MySQL55"

    ''' <summary>
    ''' rootname is the -u account for every database client call. preinit replaces RootPassword per
    ''' product, and it reaches the client through MYSQL_PWD.
    ''' </summary>
    Public rootname As String = "root"
    Public RootPassword As String = "YOUR_ROOT_PASSWORD"
    ''' <summary>
    ''' create_database grants all privileges on every database to this account from any host ('%').
    ''' preinit sets both values.
    ''' </summary>
    Dim mysqlUser As String = ""
    Dim mysqluserpass As String = ""

    Dim progname As String
    Dim FirstProgram As String = "Mysql Database"

    Dim firstsourceUrl As String = ""
    Dim firstsourcename As String = "mysql-5.5.28-win32.msi"
    ''' <summary>
    ''' JobStep drives Timer1_Tick. Steps 1 to 3 detect, 4 to 7 download, 8 to 13 install and set up
    ''' the firewall, 14 to 16 check, download and extract an update, and 17 finishes. The download
    ''' event handlers also choose their progress bar from this value.
    ''' </summary>
    Dim JobStep As Integer = 1
    Dim Secondprogram As String = "Crystal Report"
    ''' <summary>
    ''' Each base URL has a file name appended. Form1_Load swaps all three for backupserverUrl in
    ''' testing mode. Each download also retries with backupserverUrl plus the file name when the
    ''' first attempt returns False.
    ''' </summary>
    Dim mysqlServerUrl As String = "https://cdn.mysql.com//Downloads/MySQL-5.5/"
    Dim ultraviewerUrl As String = "https://ultraviewer.net/en/UltraViewer_setup_6.2_en.exe"
    Dim CRServerUrl As String = "http://downloads.businessobjects.com/akdlm/crnetruntime/clickonce/"

    ''' <summary>
    ''' The installer name matching Environment.Is64BitOperatingSystem is the one downloaded,
    ''' installed and copied by create_RequireProgram.
    ''' </summary>
    Dim Cr64Bit As String = "CRRuntime_64bit_13_0_20.msi"
    Dim Cr32Bit As String = "CRRuntime_32bit_13_0_20.msi"
    ''' <summary>
    ''' preinit fills these three. updateUrl is the base address for tag.txt and the update archive,
    ''' updateFile is the archive name, and updatePath is the folder that step 16 extracts into.
    ''' </summary>
    Dim updateUrl As String = ""
    Dim updateFile As String = ""
    Dim updatePath As String = ""

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Sets product-specific values from Prog2Install. On a 64-bit OS the product folder is under
    ''' "Program Files (x86)", otherwise under "Program Files". Any other Prog2Install value matches
    ''' no case and leaves the fields at their declared values, so progname stays Nothing. It must
    ''' run before Initialize_control, which writes progname into Label1.
    ''' </summary>
    Public Sub preinit()
        Select Case Prog2Install
            Case "QACC"
                progname = "Setup QACC"
                shopprogram = "QaccSetup.msi"
                RootPassword = "YOUR_ROOT_PASSWORD"
                mysqlUser = "qacc"
                mysqluserpass = "YOUR_QACC_DB_PASSWORD"
                If Environment.Is64BitOperatingSystem Then
                    FwAApPath = "C:\Program Files (x86)\Lanmemex\Qacc\Qacc.exe"
                    updatePath = "C:\Program Files (x86)\Lanmemex\Qacc"
                Else
                    FwAApPath = "C:\Program Files\Lanmemex\Qacc\Qacc.exe"
                    updatePath = "C:\Program Files\Lanmemex\Qacc"

                End If

                updateUrl = qaccUpdateUrl
                updateFile = "update.zip"
            Case "QPOS"
                progname = "QPOS"
                shopprogram = "QPosInstall.msi"
                RootPassword = "YOUR_QPOS_ROOT_PASSWORD"
                mysqlUser = "adminqpos"
                mysqluserpass = "YOUR_QPOS_DB_PASSWORD"
                If Environment.Is64BitOperatingSystem Then
                    FwAApPath = "C:\Program Files (x86)\Lanmemex\QPos\qpos.exe"
                    updatePath = "C:\Program Files (x86)\Lanmemex\QPos"
                Else
                    FwAApPath = "C:\Program Files\Lanmemex\QPos\qpos.exe"
                    updatePath = "C:\Program Files\Lanmemex\QPos"

                End If
                updateUrl = qposUpdateUrl
                updateFile = "qposupdate.zip"


        End Select

    End Sub

    ''' <summary>
    ''' Calls initializemsg, then copies the msg strings into the labels and check boxes.
    ''' PictureBox15_Click calls it again after changing lang, so the visible text follows the new
    ''' language.
    ''' </summary>
    Public Sub Initialize_control()
        initializemsg()

        CheckBox2.Text = msg26
        Label1.Text = "Setup " & progname
        Label4.Text = msg6
        Label5.Text = FirstProgram
        Label6.Text = Secondprogram
        Label11.Text = msg24
        Label10.Text = msg22
        CheckBox1.Text = msg23
        Label12.Text = msg25
        Label14.Text = Msg28

    End Sub

    ''' <summary>
    ''' The start control is the pair PictureBox8 and Label12. PictureBox8_Click does nothing while
    ''' either of them is disabled.
    ''' </summary>
    Public Sub downloadBtn_enable(en As Boolean)


        PictureBox1.Enabled = en
        Label12.Enabled = en


    End Sub

    ''' <summary>
    ''' Answering Yes sets quit and lets the close go ahead; Timer1_Tick sees quit at its next tick
    ''' and calls stopandquit before ending the process. Answering No cancels the close.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dim res As MsgBoxResult = MsgBox(msg31, MsgBoxStyle.YesNo)
        If res = vbYes Then
            quit = True
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In testing mode all three primary download bases point at backupserverUrl, so the
        ' primary and fallback attempts use the same host.
        If testing = True Then
            mysqlServerUrl = backupserverUrl
            ultraviewerUrl = backupserverUrl
            CRServerUrl = backupserverUrl
        End If
        ' The order matters. preinit fills progname before Initialize_control writes it. The start
        ' control stays disabled until CheckBox2 is checked.
        preinit()
        downloadBtn_enable(False)
        Initialize_control()

        Panel4.Height = Panel1.Height
        Panel4.Width = Panel1.Width
        Panel4.Visible = False

        Label2.BackColor = Color.Transparent
        ' Reparenting a label onto a picture box makes Color.Transparent show that picture instead
        ' of the form background. The location that follows is relative to the new parent.
        Label2.Parent = PictureBox1
        Label2.Location = New Point(5, PictureBox2.Top + PictureBox2.Height - Label2.Height + 10)
        Label2.BringToFront()

        Label3.Parent = PictureBox5
        Label3.BringToFront()
        Label3.Location = New Point(PictureBox5.Width - Label3.Width - 10, 3)

        Label4.Parent = PictureBox5
        Label4.BringToFront()
        Label4.Location = New Point(20, 3)

        ' Each item row is shown only when its name is non-empty. With the declared names, both
        ' rows show.
        If FirstProgram.Length > 0 Then
            PictureBox6.Visible = True
            Label5.Visible = True
            ProgressBar1.ForeColor = Color.FromArgb(86, 189, 234)

        End If
        If Secondprogram.Length > 0 Then
            PictureBox7.Visible = True
            Label6.Visible = True
            ProgressBar2.ForeColor = Color.FromArgb(86, 189, 234)

        End If

        ProgressBar3.ForeColor = Color.FromArgb(86, 189, 234)
        PictureBox11.Visible = True
        Label13.Text = "Ultraviwer Remote"
        Label13.Visible = True
        ProgressBar4.ForeColor = Color.FromArgb(86, 189, 234)
        PictureBox13.Visible = True

        Label9.Visible = True
        ProgressBar5.ForeColor = Color.FromArgb(86, 189, 234)
        ' Label9 names the product row. For any other Prog2Install value it keeps its designer
        ' text.
        Select Case Prog2Install
            Case "QPOS"
                Label9.Text = "QPOS"
            Case "QACC"
                Label9.Text = "QACC"
        End Select
        PictureBox2.Image = My.Resources._1_greenfill
        With Label11
            .BackColor = Color.Transparent
            .Parent = PictureBox12
            .Location = New Point(5, 5)
            .BringToFront()
        End With

        With Label12
            .BackColor = Color.Transparent
            .Parent = PictureBox8
            .Location = New Point(5, 5)
            .BringToFront()
        End With

    End Sub

    Public Event DownloadComplete()
    ''' <summary>
    ''' WithEvents lets the handlers below receive the downloader's size, progress, completion and
    ''' failure events. PictureBox8_Click creates a fresh instance on every start.
    ''' </summary>
    Dim WithEvents _Downloader As WebFileDownloader

    ''' <summary>
    ''' Starts the sequence. Only when IsConnectedToInternet reports a connection are the start
    ''' controls disabled and Timer1 armed at 100 ms, from step 1, or from step 14 in debug. Without
    ''' a connection nothing changes except ctrlpress.
    ''' </summary>
    Private Sub PictureBox8_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click
        If PictureBox8.Enabled = False Or Label12.Enabled = False Then
            Exit Sub
        End If
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            ctrlpress = True
        End If

        _Downloader = New WebFileDownloader
        If _Downloader.IsConnectedToInternet Then
            PictureBox8.Enabled = False
            Label12.Enabled = False

            If debug = True Then
                ctrlpress = True
                JobStep = 14
            Else
                JobStep = 1
            End If

            processing = False

            Timer1.Interval = 100
            Timer1.Enabled = True
        End If

    End Sub

    Private Sub PictureBox8_MouseHover(sender As Object, e As EventArgs) Handles PictureBox8.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox8_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox8.MouseLeave
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Picks the progress bar by JobStep: 4 for the database server, 5 for the report runtime, 6
    ''' for the product installer, 7 for the remote-access tool and 15 for the update archive.
    ''' Maximum becomes the file size in bytes, so AmountDownloadedChanged can assign byte counts
    ''' straight to Value.
    ''' </summary>
    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained

        Select Case JobStep
            Case 4
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = iFileSize
            Case 5
                ProgressBar2.Value = 0
                ProgressBar2.Maximum = iFileSize
            Case 6
                ProgressBar3.Value = 0
                ProgressBar3.Maximum = iFileSize
            Case 7
                ProgressBar4.Value = 0
                ProgressBar4.Maximum = iFileSize
            Case 15
                ProgressBar5.Value = 0
                ProgressBar5.Maximum = iFileSize

        End Select

    End Sub

    ''' <summary>
    ''' The download routines also call this directly when a copy written today already exists. For
    ''' steps 4 to 7 it fills and hides the bar, shows the check image, increments JobStep and
    ''' re-arms Timer1. Steps 14 and 15 only advance, so finishing tag.txt leads to 15 and finishing
    ''' the update archive leads to 16.
    ''' </summary>
    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete

        Select Case JobStep
            Case 4
                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Visible = False
                PictureBox6.Image = My.Resources.check
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True
            Case 5
                ProgressBar2.Value = ProgressBar2.Maximum
                ProgressBar2.Visible = False
                PictureBox7.Image = My.Resources.check
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True
            Case 6
                ProgressBar3.Value = ProgressBar3.Maximum
                ProgressBar3.Visible = False
                PictureBox11.Image = My.Resources.check
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True
            Case 7
                ProgressBar4.Value = ProgressBar4.Maximum
                ProgressBar4.Visible = False
                PictureBox13.Image = My.Resources.check
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True
            Case 14
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True

            Case 15
                JobStep += 1
                RaiseEvent DownloadComplete()
                Timer1.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' A failed download only re-enables the start controls so the user can click again. JobStep is
    ''' left as it is, and the next start click resets it.
    ''' </summary>
    Private Sub _Downloader_FileDownloadFailed(ByVal ex As System.Exception) Handles _Downloader.FileDownloadFailed
        Label12.Enabled = True
        PictureBox8.Enabled = True
    End Sub

    ''' <summary>
    ''' DoEvents lets the form repaint and handle input while progress events arrive.
    ''' </summary>
    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged
        Select Case JobStep
            Case 4
                ProgressBar1.Value = iNewProgress
            Case 5
                ProgressBar2.Value = iNewProgress
            Case 6
                ProgressBar3.Value = iNewProgress
            Case 7
                ProgressBar4.Value = iNewProgress
            Case 15
                ProgressBar5.Value = iNewProgress

        End Select
        ' DoEvents pumps the message queue from inside the progress event.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Moves Panel3 into Panel1's position and marks the third step indicator. Step 17 shows this
    ''' as the last screen.
    ''' </summary>
    Public Sub prepare_step3()

        Panel3.Location = Panel1.Location

        Panel3.Visible = True
        Panel1.Visible = False
        Panel2.Visible = False
        PictureBox3.Image = My.Resources._2_greenline
        PictureBox4.Image = My.Resources._3greenFill
        Panel3.Visible = True
        Label3.Text = "Step 3 of 3"
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Returns to the first screen and re-enables the start control so the user can run again. Step
    ''' 8 uses it when incomplete is set, and step 9 uses it when create_database fails.
    ''' </summary>
    Public Sub prepare_step1()
        Panel2.Visible = False
        Panel1.Visible = True
        PictureBox2.Image = My.Resources._1_greenfill
        PictureBox3.Image = My.Resources._2_greenline
        Label4.Text = msg6
        Label3.Text = "Step 1 of 3"
        PictureBox8.Enabled = True
        Label12.Enabled = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Moves Panel2 into Panel1's position and marks the second indicator. Step 8 calls it before
    ''' the installs begin.
    ''' </summary>
    Public Sub prepare_step2()
        Panel2.Location = Panel1.Location

        Panel2.Visible = True
        Panel1.Visible = False
        PictureBox2.Image = My.Resources._1_greenline
        PictureBox3.Image = My.Resources._2_green_fill
        Panel2.Visible = True

        Label4.Text = msg16
        Label3.Text = "Step 2 of 3"
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Unless ctrlpress is set, an existing installer whose last-write date is today counts as
    ''' already downloaded, and the completion handler runs directly. For example, a file written at
    ''' 09:00 today is skipped at 15:00, but one written yesterday is downloaded again, because only
    ''' the calendar dates are compared.
    ''' </summary>
    Public Sub download_ultraviewer()
        If ctrlpress = False Then
            If IO.File.Exists(DownloadLocation & "UltraViewer_setup_6.2_en.exe") Then
                Dim flast_write As DateTime = IO.File.GetLastWriteTime(DownloadLocation & "UltraViewer_setup_6.2_en.exe")
                If flast_write.Date = Now.Date Then
                    _Downloader_FileDownloadComplete()
                    Exit Sub

                End If

            End If
        End If

        ProgressBar4.Visible = True
        ProgressBar4.Value = 0
        If testing = True Then
            ' In testing mode the window title shows the URL being used.
            Text = "Path = " & ultraviewerUrl
        End If
        ' When the primary URL returns False, the same file name is tried under backupserverUrl.
        ' msgfrmandquit appears with msg5 and the item name only when both attempts fail.
        If _Downloader.DownloadFileWithProgress(ultraviewerUrl, DownloadLocation & "UltraViewer_setup_6.2_en.exe") = False Then
            If _Downloader.DownloadFileWithProgress(backupserverUrl & "UltraViewer_setup_6.2_en.exe", DownloadLocation & "UltraViewer_setup_6.2_en.exe") = False Then
                msgfrmandquit.Label2.Text = msg5
                msgfrmandquit.Label3.Text = "Ultraviewer"
                msgfrmandquit.Label4.Text = "OK"
                msgfrmandquit.ShowDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the downloaded setup with /VERYSILENT and waits for it. A non-zero exit code is thrown
    ''' into the Catch. Both outcomes log a marker, stop Timer2, advance JobStep and re-arm Timer1,
    ''' so a failure here does not stop the sequence.
    ''' </summary>
    Public Sub Installing_Ultraviewer()

        Dim filetoRun As String

        filetoRun = DownloadLocation & "UltraViewer_setup_6.2_en.exe"

        Try
            Timer2.Enabled = True
            Dim psi2 As New ProcessStartInfo(filetoRun)
            Dim p As New Process
            psi2.Arguments = "/VERYSILENT"

            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardInput = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo = psi2
            p.Start()
            p.WaitForExit()

            If p.ExitCode <> 0 Then Throw New Exception("Exit code " & p.ExitCode)
            TextBox1.Text &= "[OK]" & vbNewLine
            Timer2.Enabled = False
            JobStep += 1
            Timer1.Enabled = True

        Catch ex As Exception

            processing = False
            TextBox1.Text &= "[FAIL]" & vbNewLine
            Timer2.Enabled = False
            JobStep += 1
            Timer1.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the product installer exists in DownloadLocation and was last written
    ''' on today's date. Step 1 and Form1_Shown use it to mark the installer as already present.
    ''' </summary>
    Public Function checkSHopProgram() As Boolean
        If IO.File.Exists(DownloadLocation & shopprogram) Then
            Dim flast_write As DateTime = IO.File.GetLastWriteTime(DownloadLocation & shopprogram)
            If flast_write.Date = Now.Date Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same today-shortcut as the other downloads, but there is one source only: ProgUrl,
    ''' with no backup attempt.
    ''' </summary>
    Public Sub download_Program()
        If ctrlpress = False Then
            If checkSHopProgram() Then
                _Downloader_FileDownloadComplete()
                Exit Sub
            End If
        End If

        If _Downloader.DownloadFileWithProgress(ProgUrl & shopprogram, DownloadLocation & Module1.shopprogram) = False Then

            msgfrmandquit.Label2.Text = msg5
            msgfrmandquit.Label3.Text = shopprogram
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' OS bitness chooses the installer name for both the cached-file check and the download. The
    ''' download tries CRServerUrl first, then backupserverUrl.
    ''' </summary>
    Public Sub download_crystalReport()
        Dim flast_write As DateTime

        If ctrlpress = False Then

            If Environment.Is64BitOperatingSystem Then

                If IO.File.Exists(DownloadLocation & Cr64Bit) Then
                    flast_write = IO.File.GetLastWriteTime(DownloadLocation & Cr64Bit)
                    If flast_write.Date = Now.Date Then
                        _Downloader_FileDownloadComplete()
                        Exit Sub
                    End If

                End If
            Else

                If IO.File.Exists(DownloadLocation & Cr32Bit) Then
                    flast_write = IO.File.GetLastWriteTime(DownloadLocation & Cr32Bit)
                    If flast_write.Date = Now.Date Then
                        _Downloader_FileDownloadComplete()

                        Exit Sub
                    End If
                End If
            End If

        End If
        If testing = True Then
            Text = "Path = " & CRServerUrl
        End If

        If Environment.Is64BitOperatingSystem Then

            If _Downloader.DownloadFileWithProgress(CRServerUrl & Cr64Bit, DownloadLocation & Cr64Bit) = False Then

                If _Downloader.DownloadFileWithProgress(backupserverUrl & Cr64Bit, DownloadLocation & Cr64Bit) = False Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = Cr64Bit
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()

                End If
            End If

        Else

            If _Downloader.DownloadFileWithProgress(CRServerUrl & Cr32Bit, DownloadLocation & Cr32Bit) = False Then

                If _Downloader.DownloadFileWithProgress(backupserverUrl & Cr32Bit, DownloadLocation & Cr32Bit) = False Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = Cr32Bit
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like the other downloads, with the installer name chosen by OS bitness. When both
    ''' attempts fail on 64-bit, the dialog shows the full backup URL; on 32-bit it shows only the
    ''' file name.
    ''' </summary>
    Public Sub download_mysql()
        Dim flast_write As DateTime

        If ctrlpress = False Then

            If Environment.Is64BitOperatingSystem Then

                If IO.File.Exists(DownloadLocation & mysql64Bit) Then
                    flast_write = IO.File.GetLastWriteTime(DownloadLocation & mysql64Bit)
                    If flast_write.Date = Now.Date Then
                        _Downloader_FileDownloadComplete()
                        Exit Sub
                    End If

                End If
            Else

                If IO.File.Exists(DownloadLocation & mysql32Bit) Then
                    flast_write = IO.File.GetLastWriteTime(DownloadLocation & mysql32Bit)
                    If flast_write.Date = Now.Date Then
                        _Downloader_FileDownloadComplete()

                        Exit Sub
                    End If

                End If

            End If

        End If
        If testing = True Then
            Text = "Path = " & mysqlServerUrl
        End If

        If Environment.Is64BitOperatingSystem Then

            If _Downloader.DownloadFileWithProgress(mysqlServerUrl & mysql64Bit, DownloadLocation & mysql64Bit) = False Then

                If _Downloader.DownloadFileWithProgress(backupserverUrl & mysql64Bit, DownloadLocation & mysql64Bit) = False Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = backupserverUrl & mysql64Bit
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()

                End If
            End If

        Else

            If _Downloader.DownloadFileWithProgress(mysqlServerUrl & mysql32Bit, DownloadLocation & mysql32Bit) = False Then

                If _Downloader.DownloadFileWithProgress(backupserverUrl & mysql32Bit, DownloadLocation & mysql32Bit) = False Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = mysql32Bit
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs on the background thread that installing_mysql starts. It configures the new server
    ''' non-interactively (-i -q) with the service name, root password, port 3306 and utf8 charset.
    ''' Success clears incomplete and processing so step 9 can go on. Failure sets incomplete,
    ''' clears processing, re-arms Timer1 and shows msgfrmandquit.
    ''' </summary>
    Public Sub initialize_server()

        Dim psi As New ProcessStartInfo
        Dim p As New Process

        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True

        ' Both branches set the same tool path.
        If Environment.Is64BitOperatingSystem Then

            psi.FileName = "C:\Program Files\MySQL\MySQL Server 5.5\bin\mysqlinstanceconfig.exe"

        Else


            psi.FileName = "C:\Program Files\MySQL\MySQL Server 5.5\bin\mysqlinstanceconfig.exe"

        End If



        psi.Arguments = "-i -q ServiceName=" & ServiceName & " RootPassword=" & RootPassword & " ServerType=DEVELOPER DatabaseType=INNOdb" & " Port=3306" & " Charset=utf8"
        Try
            p.StartInfo = psi
            p.Start()
            p.WaitForExit()

            If p.ExitCode <> 0 Then Throw New Exception("Exit code " & p.ExitCode)
            TextBox1.Text &= "[OK]" & vbNewLine
            Timer2.Enabled = False
            incomplete = False
            processing = False

        Catch ex As Exception
            incomplete = True
            processing = False
            Timer2.Enabled = False
            Timer1.Enabled = True
            msgfrmandquit.Label2.Text = msg2
            msgfrmandquit.Label3.Text = "MySQL Initialization"
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()

        End Try


    End Sub

    ''' <summary>
    ''' Installs the server package through msiexec /quiet and waits; exit code 0 or 3010 counts as
    ''' success. On success it sets processing, moves JobStep from 8 to 9 and re-arms Timer1, and
    ''' only then starts initialize_server on a background thread, so step 9 polls until that thread
    ''' clears processing. On failure JobStep and Timer1 are left unchanged and incomplete is set.
    ''' </summary>
    Public Sub installing_mysql()

        Dim filetoRun As String

        If Environment.Is64BitOperatingSystem Then
            filetoRun = DownloadLocation & mysql64Bit
        Else
            filetoRun = DownloadLocation & mysql32Bit

        End If


        Try

            Dim psi2 As New ProcessStartInfo("msiexec.exe", "/i " & Chr(34) & filetoRun & Chr(34) & " /quiet")
            Dim p As New Process

            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardInput = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo = psi2
            p.StartInfo.Verb = "Runas"
            p.Start()
            p.WaitForExit()

            ' Any exit code other than 0 and 3010 is treated as a failure.
            If p.ExitCode <> 0 And p.ExitCode <> 3010 Then Throw New Exception("Exit code " & p.ExitCode)
            TextBox1.Text &= "[OK]" & vbNewLine & msg18 & msg17 & "..."
            Timer2.Enabled = True

            processing = True


            JobStep += 1
            Timer1.Enabled = True
            Dim th As New Thread(AddressOf initialize_server)
            th.IsBackground = True
            th.Start()

        Catch ex As Exception

            msgfrmandquit.Label2.Text = msg2
            msgfrmandquit.Label3.Text = "MySQL"
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()
            incomplete = True
        Finally


        End Try


    End Sub

    ''' <summary>
    ''' Runs synchronously on the UI thread from step 11, with exit code 0 or 3010 counting as
    ''' success. Success advances JobStep and re-arms Timer1. Failure shows msgfrmandquit and leaves
    ''' JobStep and Timer1 untouched.
    ''' </summary>
    Public Sub Installing_Program()


        Dim filetoRun As String = DownloadLocation & shopprogram


        Try
            Timer2.Enabled = True
            Dim psi2 As New ProcessStartInfo("msiexec.exe", "/i " & Chr(34) & filetoRun & Chr(34) & " /quiet")
            Dim p As New Process


            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardInput = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo = psi2
            p.Start()
            p.WaitForExit()

            If p.ExitCode <> 0 And p.ExitCode <> 3010 Then Throw New Exception("Exit code " & p.ExitCode)
            TextBox1.Text &= "[OK]" & vbNewLine

            Timer2.Enabled = False
            JobStep += 1
            Timer1.Enabled = True

        Catch ex As Exception

            msgfrmandquit.Label2.Text = msg2
            msgfrmandquit.Label3.Text = Prog2Install
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the background thread started by step 10, which has already moved JobStep to 11.
    ''' processing stays True until the installer exits, so step 11 waits. A failure clears
    ''' processing but switches Timer1 off, which stops the polling in step 11.
    ''' </summary>
    Public Sub Installing_CrystalReport()
        processing = True
        Dim filetoRun As String

        If Environment.Is64BitOperatingSystem Then
            filetoRun = DownloadLocation & Cr64Bit
        Else
            filetoRun = DownloadLocation & Cr32Bit
        End If
        Try
            Dim psi2 As New ProcessStartInfo("msiexec.exe", "/i " & Chr(34) & filetoRun & Chr(34) & " /quiet")
            Dim p As New Process

            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardInput = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo = psi2
            p.Start()
            p.WaitForExit()
            Timer2.Enabled = False
            If p.ExitCode <> 0 And p.ExitCode <> 3010 Then Throw New Exception("Exit code " & p.ExitCode)
            TextBox1.Text &= "[OK]" & vbNewLine
            processing = False

        Catch ex As Exception
            processing = False
            Timer2.Enabled = False
            Timer1.Enabled = False
            msgfrmandquit.Label2.Text = msg2
            msgfrmandquit.Label3.Text = "Crystal Report"
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()
        End Try


    End Sub

    ''' <summary>
    ''' Loads one database from its dump file. With the working directory set to the server's bin
    ''' folder, where create_database extracted database.zip, it runs mysql.exe with -e "use X;
    ''' source X.sql;". For example, "qp_db001" produces "use qp_db001; source qp_db001.sql;". It
    ''' returns False only when the folder cannot be entered or the client cannot be started; the
    ''' client's exit code is not examined.
    ''' </summary>
    Public Function importing_data(dbname As String) As Boolean
        Dim cdrive As String
        Dim psi3 As New ProcessStartInfo

        Dim p As New Process

        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True

        ' The bin folder under "Program Files (x86)" is preferred, with "Program Files" as the
        ' fallback when it is absent.
        cdrive = "C:\Program Files (x86)\MySQL\MySQL Server 5.5\bin"

        If IO.Directory.Exists("C:\Program Files (x86)\MySQL\MySQL Server 5.5\bin") = False Then
            cdrive = "C:\Program Files\MySQL\MySQL Server 5.5\bin"
        End If
        psi3.FileName = cdrive & "\mysql"

        Try
            ' ChDir changes the working directory for the whole process. The relative names
            ' mysql.exe and X.sql below depend on it.
            ChDir(cdrive)
        Catch ex As Exception
            MsgBox(msg27 & cdrive, MsgBoxStyle.OkOnly, "Error")
            Return False
        End Try


        psi3.FileName = "mysql.exe"
        psi3.Arguments = "-u " & rootname & "  -e  " & Chr(34) & "use " & dbname & "; source " & dbname & ".sql; " & Chr(34)
        ' The password goes to the client in its environment, not on its command line.
        psi3.UseShellExecute = False
        psi3.CreateNoWindow = True
        psi3.EnvironmentVariables("MYSQL_PWD") = RootPassword

        Try
            psi3.WindowStyle = ProcessWindowStyle.Hidden
            p.StartInfo = psi3
            p.Start()
            p.WaitForExit()

        Catch ex As Exception
            MsgBox(msg21 & " Database " & dbname, MsgBoxStyle.OkOnly, "Error")
            Return False

        End Try

        Return True
    End Function
    ''' <summary>
    ''' Works in this order: choose the bin folder and ChDir into it, extract database.zip from the
    ''' application folder there, pipe the CREATE DATABASE and GRANT statements into the client's
    ''' standard input, then import each database with importing_data. The imports are nested, so
    ''' the first False skips the rest and returns False, and step 9 then shows the first screen
    ''' again. JobStep advances only after every import succeeds.
    ''' </summary>
    Public Function create_database() As Boolean

        Dim cdrive As String
        Dim psi3 As New ProcessStartInfo
        Dim p As New Process

        TextBox1.Text &= msg19 & "..."

        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True

        cdrive = "C:\Program Files (x86)\MySQL\MySQL Server 5.5\bin"

        psi3.FileName = "C:\Program Files (x86)\MySQL\MySQL Server 5.5\bin\mysql"

        If IO.Directory.Exists("C:\Program Files (x86)\MySQL\MySQL Server 5.5\bin") = False Then
            psi3.FileName = "C:\Program Files\MySQL\MySQL Server 5.5\bin\mysql"
            cdrive = "C:\Program Files\MySQL\MySQL Server 5.5\bin"
        End If

        Try
            ChDir(cdrive)
        Catch ex As Exception
            MsgBox(msg27 & cdrive, MsgBoxStyle.OkOnly, "Error")
            Return False
        End Try

        If unzip(Application.StartupPath & "\database.zip", cdrive) = False Then
            Return False
        End If

        Dim sqlText As String
        ' QPOS gets three databases; any other product value gets four, including mysqllic. Both
        ' grant all privileges on every database to mysqlUser from any host.
        If Prog2Install = "QPOS" Then
            sqlText = "create database qp_db001; create database qp_controldb; create database qp_template; grant all privileges on *.* to '" & mysqlUser & "'@'%' identified by '" & mysqluserpass & "';"
        Else
            sqlText = "create database qacc_db001; create database qacc_controldb; create database qacc_template; create database mysqllic; grant all privileges on *.* to '" & mysqlUser & "'@'%' identified by '" & mysqluserpass & "';"
        End If
        ' The passwords go to the client in its environment and its input, not on its command line.
        psi3.Arguments = "-u " & rootname
        psi3.UseShellExecute = False
        psi3.CreateNoWindow = True
        psi3.RedirectStandardInput = True
        psi3.EnvironmentVariables("MYSQL_PWD") = RootPassword

        Try

            psi3.WindowStyle = ProcessWindowStyle.Hidden
            p.StartInfo = psi3
            p.Start()
            ' Closing standard input ends the client's input, so it runs the statements and exits
            ' and WaitForExit can return.
            p.StandardInput.Write(sqlText)
            p.StandardInput.Close()
            p.WaitForExit()
            TextBox1.Text &= ">>"

            ' Imports run control database first, then the main one, then the template, and for
            ' QACC mysqllic last. The ">>" markers in the log show how far the chain got.
            Select Case Prog2Install
                Case "QACC"
                    If importing_data("qacc_controldb") = True Then
                        TextBox1.Text &= ">>"
                        If importing_data("qacc_db001") Then
                            TextBox1.Text &= ">>"
                            If importing_data("qacc_template") = True Then
                                If importing_data("mysqllic") Then
                                    TextBox1.Text &= "[OK]" & vbNewLine
                                    JobStep += 1
                                    Timer1.Enabled = True

                                Else
                                    Return False
                                End If

                            Else
                                Return False

                            End If
                        Else
                            Return False

                        End If

                    Else
                        Return False
                    End If
                Case "QPOS"
                    If importing_data("qp_controldb") = True Then
                        TextBox1.Text &= ">>"
                        If importing_data("qp_db001") Then
                            TextBox1.Text &= ">>"
                            If importing_data("qp_template") = True Then
                                TextBox1.Text &= "[OK]" & vbNewLine
                                JobStep += 1
                                Timer1.Enabled = True

                            Else
                                Return False
                            End If
                        Else
                            Return False

                        End If


                    Else
                        Return False

                    End If
            End Select

            Return True

        Catch ex As Exception
            MsgBox(msg5 & " " & ex.Message, MsgBoxStyle.OkOnly, "Error")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Extracts every entry of the archive into mpath, silently overwriting existing files. Any
    ''' error, such as a missing archive or a file that cannot be written, shows msgfrmandquit and
    ''' returns False. Entries extracted before the error stay on disk. Step 16 ignores the result.
    ''' </summary>
    Public Function unzip(pUpdatePath As String, mpath As String) As Boolean
        Try
            Using zipFile As ZipFile = ZipFile.Read(pUpdatePath)
                Dim updateEntry As ZipEntry
                For Each updateEntry In zipFile
                    updateEntry.Extract(mpath, ExtractExistingFileAction.OverwriteSilently)
                Next

            End Using

            Return True
        Catch ex As Exception
            msgfrmandquit.Label2.Text = msg2
            msgfrmandquit.Label3.Text = "Unzip Database"
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()
            Return False

        End Try


    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each step run once per arming; each branch decides
        ' whether to re-arm. The quit check comes before the step, so a confirmed close takes
        ' effect at the next tick.
        Timer1.Enabled = False

        If quit = True Then
            stopandquit()
            End
        End If
        Select Case JobStep
            ' Step 1 records whether the product installer was already downloaded today.
            Case 1
                HaveProgram = False
                If checkSHopProgram() = True Then
                    HaveProgram = True
                    ProgressBar3.Value = ProgressBar3.Maximum
                    PictureBox11.Image = My.Resources.check
                End If
                JobStep += 1
                Timer1.Enabled = True

            ' Step 2 detects services by name substring. When a database service is found,
            ' mysqlfrm is shown and then msgfrmask is repeated until MysqlUsername is non-empty,
            ' so the sequence cannot continue without a name.
            Case 2
                HaveUltraviewer = False
                If check_service("UltraView") = True Then
                    PictureBox13.Image = My.Resources.check
                    HaveUltraviewer = True
                End If
                HaveMySql = False
                If check_service("MySQL") = True Then
                    PictureBox6.Image = My.Resources.check
                    HaveMySql = True

                    mysqlfrm.ShowDialog()

                    Do While MysqlUsername.Length = 0
                        msgfrmask.ShowDialog()
                    Loop
                End If


                JobStep += 1
                Timer1.Enabled = True

            ' Step 3 loads the report engine by its full strong name. This succeeds only if that
            ' exact version is available; otherwise the exception is swallowed and HaveCrystal
            ' stays False.
            Case 3
                'Checking Crystal report
                HaveCrystal = False
                Try

                    System.Reflection.Assembly.Load("CrystalDecisions.CrystalReports.Engine, Version=13.0.2000.0, Culture=neutral,PublicKeyToken=692fbea5521e1304")
                    PictureBox7.Image = My.Resources.check
                    HaveCrystal = True

                Catch ex As Exception

                End Try


                JobStep += 1
                Timer1.Enabled = True
            ' Step 4 handles all four items in one tick. Each item either starts its download or
            ' increments JobStep and re-arms Timer1. JobStep values 5 to 7 have no case here; only
            ' these increments and the completion handler pass through them, and the bar each
            ' progress event moves depends on JobStep at the moment the event fires.
            Case 4
                If HaveMySql = False Then

                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    download_mysql()
                Else
                    JobStep += 1
                    Timer1.Enabled = True

                End If

                If HaveCrystal = False Then
                    ProgressBar2.Visible = True
                    ProgressBar2.Value = 0
                    download_crystalReport()
                Else
                    JobStep += 1
                    Timer1.Enabled = True

                End If

                ProgressBar3.Visible = True
                ProgressBar3.Value = 0
                If HaveProgram = True Then
                    JobStep += 1

                    Timer1.Enabled = True
                Else
                    download_Program()
                End If

                If HaveUltraviewer = False Then

                    download_ultraviewer()
                Else
                    JobStep += 1
                    Timer1.Enabled = True

                End If


            ' Step 8 switches to the second screen. Without a database server it installs one.
            ' Otherwise it clears processing, then restarts from step 1 if an earlier attempt left
            ' incomplete set, or moves on.
            Case 8
                prepare_step2()

                If HaveMySql = False Then
                    TextBox1.Text = msg1 & vbNewLine & msg17 & "..."
                    Me.Refresh()
                    incomplete = False
                    installing_mysql()
                Else
                    processing = False
                    If incomplete Then
                        JobStep = 1
                        prepare_step1()
                    Else

                        JobStep += 1
                        Timer1.Enabled = True

                    End If


                End If
            ' Step 9 waits for initialize_server to clear processing before creating and importing
            ' the databases. A False result shows the first screen again.
            Case 9
                If processing Then
                    Timer1.Enabled = True
                Else
                    If create_database() = False Then
                        prepare_step1()
                    End If

                End If

            ' Step 10 moves JobStep to 11 and sets processing before starting the report runtime
            ' install on a background thread, so step 11 waits for that thread.
            Case 10
                'Install Crystal Report
                If HaveCrystal = False Then
                    TextBox1.Text &= msg1 & msg20 & "..."
                    processing = True
                    JobStep += 1
                    Timer1.Enabled = True
                    Timer2.Enabled = True


                    Dim th As New Thread(AddressOf Installing_CrystalReport)
                    th.IsBackground = True
                    th.Start()

                Else
                    JobStep += 1
                    Timer1.Enabled = True

                End If
            ' Step 11 polls processing, then runs the product installer synchronously.
            Case 11
                'Install Shop Program
                If processing Then
                    Timer1.Enabled = True
                Else

                    TextBox1.Text &= msg1 & Prog2Install
                    Installing_Program()
                End If
            ' Step 12 runs the remote-access installer only when it was not detected.
            ' Installing_Ultraviewer advances JobStep either way.
            Case 12
                'Install UltraViwer
                If HaveUltraviewer = False Then
                    TextBox1.Text &= msg1 & "ULtraViewer Remote..."
                    Installing_Ultraviewer()
                Else
                    JobStep += 1
                    Timer1.Enabled = True
                End If

            ' Step 13 authorizes FwAApPath in the firewall under progname and only logs the
            ' result. From here on Timer1 ticks every 2000 ms.
            Case 13
                'Firewall Setup
                TextBox1.Text &= "Firewall setup..."
                If Firewall_writeRule(FwAApPath, progname) = True Then
                    TextBox1.Text &= "[OK]"
                Else
                    TextBox1.Text &= "[Fail]"
                End If
                Timer1.Interval = 2000
                JobStep += 1
                Timer1.Enabled = True

            ' Step 14 fetches tag.txt into the application folder. A False return jumps to step 17
            ' and skips the update. Otherwise the completion handler moves to step 15.
            Case 14

                If _Downloader.DownloadFileWithProgress(updateUrl & "\tag.txt", Application.StartupPath & "\tag.txt") = False Then
                    JobStep = 17
                    Timer1.Enabled = True

                End If


            ' Step 15 downloads the update archive only when check_version reports a newer
            ' version. Unless ctrlpress is set, an archive written today counts as downloaded.
            ' Panel5 covers the screen during the download. Both "no update" and a failed download
            ' jump to step 17.
            Case 15
                If check_version() Then
                    If ctrlpress = False Then
                        'Check file last write is today

                        Dim flast_write As DateTime = IO.File.GetLastWriteTime(Application.StartupPath & "\" & updateFile)
                        If flast_write.Date = Now.Date Then
                            _Downloader_FileDownloadComplete()
                            Exit Sub

                        End If

                    End If
                    Panel5.Location = Panel1.Location
                    Panel2.Visible = False
                    Panel5.Visible = True
                    If _Downloader.DownloadFileWithProgress(updateUrl & updateFile, Application.StartupPath & "\" & updateFile) = False Then
                        JobStep = 17
                        Timer1.Enabled = True

                    End If
                Else
                    JobStep = 17
                    Timer1.Enabled = True

                End If

            ' Step 16 extracts only when both the archive and the target folder exist, then hides
            ' Panel5.
            Case 16
                If IO.File.Exists(Application.StartupPath & "\" & updateFile) Then
                    If IO.Directory.Exists(updatePath) Then
                        unzip(Application.StartupPath & "\" & updateFile, updatePath)
                    End If

                End If
                Panel5.Visible = False
                JobStep += 1
                Timer1.Enabled = True

            ' Step 17 is the last step. Timer1 is not re-armed, so the sequence ends on the third
            ' screen.
            Case 17
                create_RequireProgram()

                prepare_step3()

        End Select

    End Sub

    ''' <summary>
    ''' Copies the downloaded report runtime installer into a require_program subfolder of the
    ''' product folder. CreateDirectory does nothing when the folder exists. File.Copy without
    ''' overwrite throws when the target exists, so on a repeat run the copy is skipped. Every
    ''' exception is swallowed, and no value is returned.
    ''' </summary>
    Function create_RequireProgram()
        Try
            Dim progFolder As String = ""

            Dim crystfile As String = ""
            Dim crystOringfile As String = ""
            Select Case Prog2Install

                Case "QACC"
                    If Environment.Is64BitOperatingSystem Then
                        progFolder = "C:\Program Files (x86)\Lanmemex\Qacc"
                    Else
                        progFolder = "C:\Program Files\Lanmemex\Qacc\"
                    End If
                Case "QPOS"
                    If Environment.Is64BitOperatingSystem Then
                        progFolder = "C:\Program Files (x86)\Lanmemex\QPos"
                    Else
                        progFolder = "C:\Program Files\Lanmemex\QPos"

                    End If
            End Select

            IO.Directory.CreateDirectory(progFolder & "\require_program")


            If Environment.Is64BitOperatingSystem Then
                crystfile = DownloadLocation & Cr64Bit
                crystOringfile = Cr64Bit
            Else
                crystfile = DownloadLocation & Cr32Bit
                crystOringfile = Cr32Bit

            End If
            IO.File.Copy(crystfile, progFolder & "\require_program\" & crystOringfile)

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Gets the installed version from the FileVersion of FwAApPath, normalized through
    ''' System.Version. A missing executable or an unparsable version returns False, meaning no
    ''' update. The online version is the first line of tag.txt; if that file is missing the result
    ''' is also False.
    ''' </summary>
    Public Function check_version() As Boolean
        Dim tagFilePath As String
        Dim progver As String
        Dim onlineVer As String
        tagFilePath = Application.StartupPath & "\tag.txt"
        Try
            progver = System.Version.Parse(Diagnostics.FileVersionInfo.GetVersionInfo(FwAApPath).FileVersion).ToString
        Catch ex As Exception
            Return False
        End Try
        If IO.File.Exists(tagFilePath) Then
            Dim sr As New StreamReader(tagFilePath)
            onlineVer = sr.ReadLine
            sr.Close()

            If compare_currentVersion(onlineVer, progver) Then
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If
    End Function

    Public Function compare_currentVersion(onlineVer As String, progver As String) As Boolean
        Dim Curversion() As String
        Dim Newversion() As String
        If onlineVer.Contains(".") Then
            If onlineVer = progver Then
                Return False
            End If

            Newversion = onlineVer.Split(".")
            Curversion = progver.Split(".")
            If Val(Newversion(0)) < Val(Curversion(0)) Then
                Return False
            ElseIf Val(Newversion(0)) > Val(Curversion(0)) Then
                Return True
            ElseIf Val(Newversion(1)) < Val(Curversion(1)) Then
                Return False
            ElseIf Val(Newversion(1)) > Val(Curversion(1)) Then
                Return True
            ElseIf Val(Newversion(2)) < Val(Curversion(2)) Then
                Return False
            ElseIf Val(Newversion(2)) > Val(Curversion(2)) Then
                Return True
            ElseIf Val(Newversion(3)) < Val(Curversion(3)) Then
                Return False
            ElseIf Val(Newversion(3)) > Val(Curversion(3)) Then
                Return True
            End If
        Else

            Newversion = onlineVer.Replace("V", "").Split("R")
            Curversion = progver.Split(".")
            If Curversion(0) & Curversion(1) & Curversion(2) = Newversion(0) And Curversion(3) = Newversion(1) Then
                Return False

            ElseIf Val(Newversion(0)) < Val(Curversion(0) & Curversion(1) & Curversion(2)) Then
                Return False
            ElseIf Val(Newversion(0)) > Val(Curversion(0) & Curversion(1) & Curversion(2)) Then
                Return True
            ElseIf Val(Newversion(1)) < Val(Curversion(3)) Then
                Return False
            ElseIf Val(Newversion(1)) > Val(Curversion(3)) Then
                Return True
            End If

        End If

        Return False


    End Function
    ''' <summary>
    ''' Uses the late-bound COM firewall manager to add appPath, named ruleName, as an authorized
    ''' application in the current profile. Any COM error returns False. The caller only logs the
    ''' result.
    ''' </summary>
    Public Function Firewall_writeRule(appPath As String, ruleName As String) As Boolean

        Try
            Dim vCurrentProfiles, RuleObject, fwPolicy2
            ' Firewall manager object
            fwPolicy2 = CreateObject("HNetCfg.FwMgr")

            ' Get the current profile for the local firewall policy.
            vCurrentProfiles = fwPolicy2.localpolicy.currentprofile

            ' Get the firewall authorized application COM object
            RuleObject = CreateObject("HNetCfg.FwAuthorizedApplication")

            ' Populate the authorized application object with our values

            ' programm path + name
            RuleObject.processimagefilename = appPath
            ' programm name
            RuleObject.Name = ruleName

            ' Scope: all addresses
            RuleObject.scope = 0
            ' IPv4/IPv6
            RuleObject.IPVersion = 2
            ' Enable the authorized application object.
            RuleObject.Enabled = True
            ' Add the authorized application object to the firewall's list of authorized applications:
            vCurrentProfiles.authorizedapplications.add(RuleObject)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Matches a case-sensitive substring against every installed service name, so "MySQL" also
    ''' matches "MySQL55". It returns at the first match, and False when nothing matches.
    ''' </summary>
    Public Function check_service(SName As Object) As Boolean


        Dim ServicesList As ServiceProcess.ServiceController()
        ServicesList = ServiceProcess.ServiceController.GetServices()
        For Each serv As ServiceController In ServicesList

            If serv.ServiceName.Contains(SName) = True Then
                Return True
            End If

        Next
        Return False
    End Function

    ''' <summary>
    ''' Repeats the detections of steps 1 to 3 so the check marks show before the user starts. The
    ''' timer steps run them again once the sequence begins. Checking CheckBox2 fires
    ''' CheckedChanged, which enables the start control.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Checking UltraViewer
        HaveUltraviewer = False
        If check_service("UltraView") = True Then
            PictureBox13.Image = My.Resources.check
            HaveUltraviewer = True
        End If
        'Check Mysql
        HaveMySql = False
        If check_service("MySQL") = True Then
            PictureBox6.Image = My.Resources.check
            HaveMySql = True

        End If
        'Checking Crystal report
        HaveCrystal = False
        Try
            System.Reflection.Assembly.Load("CrystalDecisions.CrystalReports.Engine, Version=13.0.2000.0, Culture=neutral,PublicKeyToken=692fbea5521e1304")
            PictureBox7.Image = My.Resources.check
            HaveCrystal = True

        Catch ex As Exception

        End Try
        'Checking Shop Program
        HaveProgram = False
        If checkSHopProgram() = True Then
            HaveProgram = True
            ProgressBar3.Value = ProgressBar3.Maximum
            PictureBox11.Image = My.Resources.check
        End If

        If debug = True Then

            FwAApPath = "D:\Dropbox\Program\QPOS\bin\Debug\qpos.exe"


            updatePath = "D:\Dropbox\Program\QPOS\bin\Debug\"
        End If
        CheckBox2.Checked = True
    End Sub

    Public Sub DotProgress()
        Dim LoadingTimer As New System.Windows.Forms.Timer
        LoadingTimer.Interval = 2000
        AddHandler LoadingTimer.Tick, AddressOf Timer2_Tick_1
        LoadingTimer.Enabled = True
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs)
        TextBox1.Text &= "."
    End Sub

    Private Sub Timer2_Tick_1()
        If Me.InvokeRequired Then

            Dim mywork As New MethodInvoker(AddressOf Timer2_Tick_1)

            Me.Invoke(mywork)

        Else
            TextBox1.Text += 1
        End If
    End Sub
    ''' <summary>
    ''' Timer2 is armed around each install and disarmed when it ends. Each tick appends "&gt;" to
    ''' the log as a sign of activity. When called off the UI thread, it first invokes the
    ''' parameterless overload through Invoke.
    ''' </summary>
    Private Sub Timer2_Tick_1(sender As Object, e As EventArgs) Handles Timer2.Tick
        If Me.InvokeRequired Then

            Dim mywork As New MethodInvoker(AddressOf Timer2_Tick_1)

            Me.Invoke(mywork)

        End If
        TextBox1.Text &= ">"
        TextBox1.Refresh()
    End Sub

    ''' <summary>
    ''' The label is part of the start control and forwards to PictureBox8_Click, which applies the
    ''' enabled check.
    ''' </summary>
    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            ctrlpress = True
        End If
        PictureBox8_Click(sender, e)


    End Sub

    Private Sub Label12_MouseHover(sender As Object, e As EventArgs) Handles Label12.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub Label12_MouseLeave(sender As Object, e As EventArgs) Handles Label12.MouseLeave
        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' The label shares its finish action with PictureBox12.
    ''' </summary>
    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        PictureBox12_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The finish action. It applies a new FileSecurity holding only an Everyone full-control rule
    ''' to ip.txt in the product folder, and ignores errors such as a missing file. Then, if
    ''' CheckBox1 is checked, it launches the installed product. Every branch ends with End, which
    ''' terminates the process.
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim progFolder As String = ""
        Select Case Prog2Install
            Case "QACC"
                If Environment.Is64BitOperatingSystem Then
                    progFolder = "C:\Program Files (x86)\Lanmemex\Qacc"
                Else
                    progFolder = "C:\Program Files\Lanmemex\Qacc\"
                End If
            Case "QPOS"
                If Environment.Is64BitOperatingSystem Then
                    progFolder = "C:\Program Files (x86)\Lanmemex\QPos"
                Else
                    progFolder = "C:\Program Files\Lanmemex\QPos"
                End If
        End Select
        Try


            Dim path As String = progFolder & "\ip.txt"
            Dim Account As String = "Everyone"

            Dim FileInfo As New FileInfo(path)
            Dim FileAcl As New FileSecurity
            FileAcl.AddAccessRule(New FileSystemAccessRule(Account,
            FileSystemRights.FullControl, AccessControlType.Allow))
            FileInfo.SetAccessControl(FileAcl)
        Catch ex As Exception

        End Try
        If CheckBox1.Checked Then
            Select Case Prog2Install
                Case "QACC"
                    If Environment.Is64BitOperatingSystem Then
                        System.Diagnostics.Process.Start("C:\Program Files (x86)\Lanmemex\Qacc\qacc.exe")
                    Else
                        System.Diagnostics.Process.Start("C:\Program Files\Lanmemex\Qacc\qacc.exe")
                    End If

                Case "QPOS"
                    If Environment.Is64BitOperatingSystem Then
                        System.Diagnostics.Process.Start("C:\Program Files (x86)\Lanmemex\QPos\qpos.exe")
                    Else
                        System.Diagnostics.Process.Start("C:\Program Files\Lanmemex\QPos\qpos.exe")
                    End If
                    End
            End Select

            End
        Else
            End
        End If


    End Sub

    Private Sub PictureBox12_MouseHover(sender As Object, e As EventArgs) Handles PictureBox12.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox12_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox12.MouseLeave
        Cursor = Cursors.Default

    End Sub

    Private Sub Label11_MouseHover(sender As Object, e As EventArgs) Handles Label11.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub Label11_MouseLeave(sender As Object, e As EventArgs) Handles Label11.MouseLeave
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The start control and PictureBox14 are enabled in turn: checked enables start and disables
    ''' PictureBox14, unchecked does the reverse.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            downloadBtn_enable(True)
            PictureBox14.Enabled = False
        Else
            downloadBtn_enable(False)
            PictureBox14.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Form1_Load sizes Panel4 to Panel1, and here Panel4 takes Panel1's place. Button1 switches
    ''' back.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Panel1.Visible = False
        Panel4.Visible = True
        Panel4.Location = New Point(Panel1.Location)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Panel1.Visible = True
        Panel4.Visible = False

    End Sub

    ''' <summary>
    ''' Tag alternates between 1 and 2, and each click swaps the flag image and lang. Any Tag other
    ''' than 1 takes the second branch and becomes 1. Initialize_control then reapplies the texts.
    ''' </summary>
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click
        If sender.Tag = 1 Then
            sender.tag = 2
            sender.image = My.Resources.Thailand
            lang = "us-us"
        Else
            sender.tag = 1
            sender.image = My.Resources.us_small
            lang = "th-th"
        End If
        Initialize_control()
    End Sub
End Class
