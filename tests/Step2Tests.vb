Imports System.IO
Imports main

''' <summary>
''' Tests of Form1's second step against a local MariaDB server. They cover the login check,
''' creating the databases, the firewall rule, the update download, version comparison, the
''' require_program copy, and ending installers on quit.
''' </summary>
Public Class Step2Tests
    Inherits MachineTest

    ''' <summary>Runs SQL on MariaDB as its root, through its client, and returns what it prints.</summary>
    Private Shared Function Sql(ByVal command As String) As String
        ' -N drops the column header, so a query returns the bare value, such as 2. The SQL is
        ' wrapped in double quotes, so it must use single quotes inside.
        Return Run("mariadb", "-u root -N -e """ & command & """")
    End Function

    Private Shared Function Run(ByVal program As String, ByVal arguments As String) As String
        Dim psi As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            ' Output is read to its end before WaitForExit, so a full pipe cannot leave the child
            ' blocked while the test waits.
            Run = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
        End Using
    End Function

    ''' <summary>Wrong credentials leave MysqlUsername empty; right ones are handed to the install.</summary>
    <Fact>
    Public Sub Existing_server_credentials_are_tried()
        ' CREATE OR REPLACE resets the password on every run, so each run starts from the same
        ' state.
        Sql("CREATE OR REPLACE USER 'setuptest'@'%' IDENTIFIED BY 'right'")
        Dim form As Form1 = main.My.MyProject.Forms.Form1
        Dim login As mysqlfrm = main.My.MyProject.Forms.mysqlfrm
        login.TextBox1.Text = "setuptest"
        login.TextBox2.Text = "wrong"
        login.check_login()
        Assert.Equal("", MysqlUsername)
        Assert.Equal("root", form.rootname)
        login.TextBox2.Text = "right"
        login.check_login()
        Assert.Equal("setuptest", MysqlUsername)
        Assert.Equal("setuptest", form.rootname)
        Assert.Equal("right", form.RootPassword)
    End Sub

    ''' <summary>The databases are created, the user granted, the four files imported, the firewall rule written.</summary>
    <Fact>
    Public Sub Creates_databases_and_firewall_rule()
        Dim databases() As String = {"qacc_controldb", "qacc_db001", "qacc_template", "mysqllic"}
        ' String.Join gives one batch: DROP USER IF EXISTS qacc; DROP DATABASE IF EXISTS
        ' qacc_controldb; DROP DATABASE IF EXISTS qacc_db001; and the same for the other two. Each
        ' run therefore starts without these.
        Sql("DROP USER IF EXISTS qacc; DROP DATABASE IF EXISTS " & String.Join("; DROP DATABASE IF EXISTS ", databases))
        ' The existing server's administrator, as mysqlfrm hands it on, with a space in the password.
        Sql("CREATE OR REPLACE USER 'setupadmin'@'localhost' IDENTIFIED BY 'pass word'; GRANT ALL PRIVILEGES ON *.* TO 'setupadmin'@'localhost' WITH GRANT OPTION")
        ' The MySQL package as the installer lays it: its client under / (C:\ here), its links in the machine's folder.
        Dim bin As String = "/Program Files/MySQL/MySQL Server 5.5/bin"
        Directory.CreateDirectory(bin)
        Run("ln", "-sf /usr/bin/mariadb """ & bin & "/mysql""")
        Run("ln", "-sf /usr/bin/mariadb mysql.exe")
        ' Backslashes are ordinary characters in a file name here. This link's whole name is
        ' therefore the Windows path, and it sits in the machine folder, pointing at that folder.
        Run("ln", "-s . ""C:\Program Files\MySQL\MySQL Server 5.5\bin""")
        Run("ln", "-s """ & bin & "/mysql"" ""C:\Program Files\MySQL\MySQL Server 5.5\bin\mysql""")
        Run("ln", "-s / C:") ' the machine's C:, for the client started without the shell
        Using zip As New Ionic.Zip.ZipFile()
            For Each name As String In databases
                ' Every dump makes the same table with two rows, so each imported database must
                ' answer 2 below.
                zip.AddEntry(name & ".sql", "CREATE TABLE t (id INT); INSERT INTO t VALUES (1), (2);")
            Next
            zip.Save(Application.StartupPath & "\database.zip")
        End Using
        Dim form As Form1 = OpenForm1()
        form.rootname = "setupadmin"
        form.RootPassword = "pass word"
        ' JobStep 9 is the database step; one tick runs it and moves to 10.
        SetField(form, "JobStep", 9)
        Tick(form)
        Assert.EndsWith("[OK]" & vbNewLine, form.TextBox1.Text)
        Assert.Equal(10, GetField(form, "JobStep"))
        For Each name As String In databases
            Assert.Equal("2", Sql("SELECT COUNT(*) FROM " & name & ".t"))
        Next
        Assert.Equal("%", Sql("SELECT host FROM mysql.user WHERE user = 'qacc'"))
        SetField(form, "JobStep", 13)
        Tick(form)
        Assert.EndsWith("Firewall setup...[OK]", form.TextBox1.Text)
        ' firewall.txt lands in the current folder, which is the machine folder. Its line holds
        ' the rule's name, program path and enabled flag, separated by tabs.
        Assert.Equal("Setup QACC" & vbTab & "C:\Program Files (x86)\Lanmemex\Qacc\Qacc.exe" & vbTab & "True", File.ReadAllText("firewall.txt").Trim())
    End Sub

    ''' <summary>
    ''' Builds an update.zip in memory holding one entry, Qacc.exe, with the given bytes.
    ''' </summary>
    Private Function UpdateZip(ByVal content As Byte()) As Byte()
        Using zip As New Ionic.Zip.ZipFile(), stream As New MemoryStream()
            zip.AddEntry("Qacc.exe", content)
            zip.Save(stream)
            Return stream.ToArray()
        End Using
    End Function

    Private Function UpdateForm() As Form1
        ' An update.zip left by an earlier test is removed, so the step must fetch its own.
        File.Delete(Application.StartupPath & "\update.zip")
        Directory.CreateDirectory(machine & "/program")
        Dim form As Form1 = OpenForm1()
        CallMember(form, "PictureBox8_Click", form, EventArgs.Empty)
        ' The installed program: this test assembly, file version 1.0.0.0.
        SetField(form, "FwAApPath", GetType(Step2Tests).Assembly.Location)
        SetField(form, "updatePath", machine & "/program")
        ' JobStep 14 starts the update check, and updatePath is where the archive is unpacked.
        SetField(form, "JobStep", 14)
        Return form
    End Function

    ''' <summary>A newer tag.txt brings the update, unpacked into the program's folder.</summary>
    <Fact>
    Public Sub Newer_update_is_unpacked()
        server.Files("/qacc/update/tag.txt") = Text.Encoding.ASCII.GetBytes("1.0.0.1" & vbNewLine)
        server.Files("/qacc/update/update.zip") = UpdateZip(Bytes(4000))
        Dim form As Form1 = UpdateForm()
        Tick(form)
        Tick(form)
        ' Three ticks, one per step, take JobStep from 14 to 17 when an update is fetched.
        Tick(form)
        Assert.Equal(17, GetField(form, "JobStep"))
        Assert.Equal(Bytes(4000), File.ReadAllBytes(machine & "/program/Qacc.exe"))
    End Sub

    ''' <summary>No update when tag.txt is not newer, or not there.</summary>
    <Fact>
    Public Sub Update_is_skipped_when_not_newer_or_missing()
        server.Files("/qacc/update/tag.txt") = Text.Encoding.ASCII.GetBytes("1.0.0.0")
        server.Files("/qacc/update/update.zip") = UpdateZip(Bytes(4000))
        Dim form As Form1 = UpdateForm()
        Tick(form)
        ' When the tag is not newer, two ticks reach 17; when tag.txt is missing, one tick does.
        Tick(form)
        Assert.Equal(17, GetField(form, "JobStep"))
        server.Files.Clear()
        SetField(form, "JobStep", 14)
        Tick(form)
        Assert.Equal(17, GetField(form, "JobStep"))
        Assert.False(File.Exists(machine & "/program/Qacc.exe"))
    End Sub

    <Theory>
    <InlineData("1.0.0.1", "1.0.0.0", True)>
    <InlineData("1.0.0.9", "1.0.1.0", False)>
    <InlineData("2.0.0.0", "1.9.9.9", True)>
    <InlineData("1.0.0.0", "1.0.0.0", False)>
    <InlineData("V100R2", "1.0.0.1", True)>
    <InlineData("V100R1", "1.0.0.1", False)>
    <InlineData("V099R9", "1.0.0.1", False)>
    <InlineData("V101R0", "1.0.0.9", True)>
    Public Sub Compares_versions_in_both_forms(ByVal onlineVer As String, ByVal progver As String, ByVal newer As Boolean)
        Assert.Equal(newer, main.My.MyProject.Forms.Form1.compare_currentVersion(onlineVer, progver))
    End Sub

    ''' <summary>Step 3 puts the report runtime's installer into the program's require_program folder.</summary>
    <Fact>
    Public Sub Finish_step_fills_require_program()
        ' The runtime installer is placed in the download folder, from which step 17 copies it.
        File.WriteAllText(DownloadLocation & "CRRuntime_64bit_13_0_20.msi", "runtime")
        Dim form As Form1 = OpenForm1()
        SetField(form, "JobStep", 17)
        Tick(form)
        Assert.Equal("runtime", File.ReadAllText("C:\Program Files (x86)\Lanmemex\Qacc\require_program\CRRuntime_64bit_13_0_20.msi"))
        Assert.True(form.Panel3.Visible)
        Assert.Equal("Step 3 of 3", form.Label3.Text)
    End Sub

    ''' <summary>Quitting ends an installer that still runs.</summary>
    <Fact>
    Public Sub Quit_ends_running_installers()
        ' A copy of sleep named msiexec matches the first name that stopandquit ends. Given 30
        ' seconds to sleep, it is still running when stopandquit is called.
        File.Copy("/bin/sleep", machine & "/msiexec")
        Run("chmod", "+x " & machine & "/msiexec")
        Dim installer As Process = Process.Start(machine & "/msiexec", "30")
        stopandquit()
        ' True only if the process ended within five seconds, well before its own 30.
        Assert.True(installer.WaitForExit(5000))
    End Sub

End Class
