Option Explicit On
Imports System.IO
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Ionic.Zip
''' <summary>
''' Main setup form that downloads MySql.Data.dll, Ionic.zip.dll and database.zip one after another,
''' then hands over to Form1. It is driven by a one-shot timer and the downloader's events.
''' </summary>
Public Class setup

    ''' <summary>
    ''' Set in setup_Shown when Ctrl is held as the form appears. It makes steps 1 and 2 download
    ''' their DLLs even when a copy written today already exists.
    ''' </summary>
    Private ctrlpress As Boolean = False
    Private WithEvents _Downloader As WebFileDownloader
    ''' <summary>
    ''' Current step of the sequence: 1 is MySql.Data.dll, 2 is Ionic.zip.dll, 3 is database.zip and
    ''' 4 opens Form1. It stays 0 until an internet connection is confirmed in setup_Shown.
    ''' </summary>
    Private jobstep As Integer = 0

    Public Event DownloadComplete() 'For handling by code calling this object
    Private Sub setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Prog2Install is fixed to QACC here, so step 3 of Timer1_Tick takes its QACC branch. In
        ' testing, only ProgUrl is switched to the testing URL.
        Prog2Install = "QACC"
        ProgUrl = qaccUrl
        ' Ends every other process named Setup in this user's session before the sequence starts.
        checkAndKillProcess("Setup")
        If testing Then
            QPosURL = "http://qpos-testing.example/download/other/program/qposTesting/"
            ProgUrl = QPosURL
        End If
        Me.Text = Me.Text & " V" & Application.ProductVersion.Substring(0, 3)
        ProgressBar1.ForeColor = Color.FromArgb(86, 189, 234)
        initializemsg()
        Label5.Text = msg4
    End Sub
    Sub checkAndKillProcess(ByVal Pname As String)
        Dim thisProcessId As Long
        thisProcessId = Process.GetCurrentProcess.Id

        Dim myProcess As Process
        Try
            Dim MyProcesses() As Process = Process.GetProcessesByName(Pname)
            For Each myProcess In MyProcesses
                ' Skips this process itself and any processes that belong to other sessions, such
                ' as other users logged on to the same machine. Errors from listing or killing
                ' processes are swallowed.
                If myProcess.Id <> thisProcessId And myProcess.SessionId = Process.GetCurrentProcess().SessionId Then
                    myProcess.Kill()
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub setup_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If My.Computer.Keyboard.CtrlKeyDown Then
            ctrlpress = True
        End If
        '
        '  DOWNLOAD   -------------------
        '
        _Downloader = New WebFileDownloader

        ' Without a connection, the form shows a message dialog and End terminates the whole
        ' application. No step is ever started.
        If _Downloader.IsConnectedToInternet Then
            jobstep = 1
            ' The timer fires once about 100 ms after the form is shown. That first tick begins
            ' step 1.
            Timer1.Interval = 100
            Timer1.Enabled = True
        Else
            msgfrmandquit.Label2.Text = Msg29
            msgfrmandquit.Label3.Text = msg30
            msgfrmandquit.ShowDialog()
            End
        End If


    End Sub

    ''' <summary>
    ''' Downloads mpath+dbname into DownloadLocation under the same name. If the download reports
    ''' failure, it shows the file name in a dialog and ends the application.
    ''' </summary>
    Sub download_database(ByVal mpath As String, ByVal dbname As String)
        If Not _Downloader.DownloadFileWithProgress(mpath + dbname, DownloadLocation + dbname) Then
            msgfrmandquit.Label2.Text = msg5
            msgfrmandquit.Label3.Text = dbname
            msgfrmandquit.Label4.Text = "OK"
            msgfrmandquit.ShowDialog()
            End
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off at the start of every tick, so each step runs once.
        ' _Downloader_FileDownloadComplete switches it back on after moving jobstep forward.
        Timer1.Enabled = False
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Select Case jobstep
            Case 1
                ' get mysql.data.dll
                If Not ctrlpress Then
                    If File.Exists(Application.StartupPath & "\MySql.Data.dll") Then
                        ' A DLL whose last write date is today counts as current. The complete
                        ' handler is then called directly, which advances to the next step without
                        ' downloading.
                        If File.GetLastWriteTime(Application.StartupPath & "\MySql.Data.dll").Date = Now.Date Then
                            _Downloader_FileDownloadComplete()
                            Exit Sub
                        End If
                    End If
                End If
                If Not _Downloader.DownloadFileWithProgress(backupserverUrl + "\MySql.Data.dll", Application.StartupPath & "\MySql.Data.dll") Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = "MySql.Data.dll"
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()
                    End
                End If
            Case 2
                If Not ctrlpress Then
                    If File.Exists(Application.StartupPath & "\Ionic.zip.dll") Then
                        If File.GetLastWriteTime(Application.StartupPath & "\Ionic.zip.dll").Date = Now.Date Then
                            _Downloader_FileDownloadComplete()
                            Exit Sub
                        End If
                    End If
                End If
                If Not _Downloader.DownloadFileWithProgress(backupserverUrl + "Ionic.zip.dll", Application.StartupPath & "\Ionic.zip.dll") Then
                    msgfrmandquit.Label2.Text = msg5
                    msgfrmandquit.Label3.Text = "Ionic.zip.dll"
                    msgfrmandquit.Label4.Text = "OK"
                    msgfrmandquit.ShowDialog()
                    End
                End If
            Case 3
                ' update install database
                Dim dbfilepath As String = Application.StartupPath & "\database.zip"
                ' Any earlier database.zip is removed first. A failure to delete it is ignored,
                ' and the download then writes to the same path.
                If File.Exists(dbfilepath) Then
                    Try
                        File.Delete(dbfilepath)
                    Catch ex As Exception

                    End Try
                End If
                Select Case Prog2Install
                    Case "QPOS"
                        If Not _Downloader.DownloadFileWithProgress(ProgUrl & "database.zip", Application.StartupPath & "\database.zip") Then
                            msgfrmandquit.Label2.Text = msg5
                            msgfrmandquit.Label3.Text = "database.zip"
                            msgfrmandquit.Label4.Text = "OK"
                            msgfrmandquit.ShowDialog()
                            End
                        End If
                    Case "QACC"
                        If Not _Downloader.DownloadFileWithProgress(qaccUrl & "database.zip", Application.StartupPath & "\database.zip") Then
                            msgfrmandquit.Label2.Text = msg5
                            msgfrmandquit.Label3.Text = "database.zip"
                            msgfrmandquit.Label4.Text = "OK"
                            msgfrmandquit.ShowDialog()
                            End
                        End If
                End Select
            Case 4
                Me.Hide()
                Form1.ShowDialog()
                ' Runs after Form1 closes, because ShowDialog blocks until then. If Form1 did not
                ' set quit, nothing further happens: the complete handler only advances steps 1 to
                ' 3, so the timer stays off.
                If quit Then
                    Form1.Dispose()
                    stopandquit()
                    End
                End If
        End Select
    End Sub

    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained
        Select Case jobstep
            Case 1, 2, 3
                ProgressBar1.Value = 0
                ' Convert.ToInt32 throws an OverflowException for sizes above Int32.MaxValue,
                ' which is roughly 2 GB.
                ProgressBar1.Maximum = Convert.ToInt32(iFileSize)
        End Select
    End Sub

    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete
        Select Case jobstep
            Case 1, 2, 3
                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Visible = False
                ' For example, finishing step 3 sets jobstep to 4, and the re-enabled timer then
                ' opens Form1 on its next tick.
                jobstep += 1
                Timer1.Enabled = True
            Case Else

        End Select
    End Sub

    Private Sub _Downloader_FileDownloadFailed(ByVal ex As System.Exception) Handles _Downloader.FileDownloadFailed
        ' Only shows the exception message in a message box. Nothing here changes jobstep or
        ' re-enables the timer.
        MsgBox("มีปัญหาในการ Download ไฟล์ " & ex.Message, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged
        Select Case jobstep
            Case 1, 2, 3
                ProgressBar1.Value = Convert.ToInt32(iNewProgress)
            Case Else

        End Select
        ' Pumps pending window messages so the progress bar repaints and the form stays responsive
        ' while the download is reporting progress.
        Application.DoEvents()
    End Sub

End Class
