Imports System.IO
Module Module1

    Public testing As Boolean = False
    Public quit As Boolean = False

    ''' <summary>
    ''' Which shop program is being installed, and the server folder its files come from. The tests
    ''' set these to QACC and qaccUrl, so ProgUrl holds one of the folder addresses below, slash
    ''' included.
    ''' </summary>
    Public Prog2Install As String = ""
    Public ProgUrl As String = ""
    Public shopprogram As String = ""

    ' Every download address comes from the download server that main.exe.config names.
    Public qaccUrl As String = My.Settings.DownloadServer & "qacc/"
    ''' <summary>
    ''' Each address ends in a slash, so callers append a bare file name, as the tests do with
    ''' backupserverUrl &amp; "part.bin". The values are computed once, when the module is first
    ''' used, and the tests overwrite them directly.
    ''' </summary>
    Public QPosURL As String = My.Settings.DownloadServer & "qpos/"
    Public backupserverUrl As String = My.Settings.DownloadServer & "backup/"
    Public qaccUpdateUrl As String = My.Settings.DownloadServer & "qacc/update/"
    Public qposUpdateUrl As String = My.Settings.DownloadServer & "qpos/update/"

    ''' <summary>
    ''' GetTempPath ends in a directory separator, so a file name is appended without one. The tests
    ''' point this at their own downloads folder, which also ends in a slash.
    ''' </summary>
    Public DownloadLocation As String = Path.GetTempPath()
    Public mysql64Bit As String = "mysql-5.5.28-winx64.msi"
    Public mysql32Bit As String = "mysql-5.5.28-win32.msi"

    ''' <summary>
    ''' Form1 sets these when it opens. A true value makes the download step skip that part, as a
    ''' test shows: with HaveCrystal set, no runtime file is fetched.
    ''' </summary>
    Public HaveMySql As Boolean = False
    Public HaveCrystal As Boolean = False
    ''' <summary>
    ''' Empty means no database login has worked yet. mysqlfrm.check_login clears it before each try
    ''' and fills it only after a connection opens.
    ''' </summary>
    Public MysqlUsername As String = ""

    ''' <summary>
    ''' Only the exact value us-us selects English in initializemsg. Any other value, including the
    ''' default th-th, gets the Thai texts.
    ''' </summary>
    Public lang As String = "th-th"

    ''' <summary>
    ''' These stay Nothing until initializemsg runs. They keep the old language until it runs again
    ''' after lang changes.
    ''' </summary>
    Public msg1, msg2, msg4, msg5, msg6, Msg7, Msg8, Msg9, msg16, msg17, msg18, msg19, msg20 As String
    Public msg21, msg22, msg23, msg24, msg25, msg26, msg27, Msg28, Msg29, msg30, msg31 As String

    Public Sub initializemsg()
        If lang = "us-us" Then
            msg1 = "Installing "
            msg2 = "The program could not be installed"
            msg4 = "Preparing the setup files..."
            msg5 = "The file could not be downloaded"
            msg6 = "Step 1: Download the programs"
            Msg7 = "Try again"
            Msg8 = "Cancel setup"
            Msg9 = "The database user name or password is wrong"
            msg16 = "Step 2: Installing the programs"
            msg17 = "MySQL database server"
            msg18 = "Configuring "
            msg19 = "Creating the databases"
            msg20 = "Crystal Report runtime"
            msg21 = "Could not import"
            msg22 = "The programs are installed... please do not forget to register the program"
            msg23 = "Start the program now"
            msg24 = "Finish"
            msg25 = "Download"
            msg26 = "Download and install automatically"
            msg27 = "Folder not found: "
            Msg28 = "Downloading the update..."
            Msg29 = "No Internet connection"
            msg30 = "Please connect to the Internet and try again"
            msg31 = "Do you want to quit the setup?"
        Else
            msg1 = "กำลังติดตั้ง "
            msg2 = "ไม่สามารถติดตั้งโปรแกรมได้"
            msg4 = "กำลังเตรียมไฟล์สำหรับการติดตั้ง..."
            msg5 = "ไม่สามารถดาวน์โหลดไฟล์ได้"
            msg6 = "ขั้นตอนที่ 1 ดาวน์โหลดโปรแกรม"
            Msg7 = "ลองใหม่อีกครั้ง"
            Msg8 = "ยกเลิกการติดตั้ง"
            Msg9 = "ชื่อผู้ใช้หรือรหัสผ่านของฐานข้อมูลไม่ถูกต้อง"
            msg16 = "ขั้นตอนที่ 2 กำลังติดตั้งโปรแกรม"
            msg17 = "โปรแกรมฐานข้อมูล MySQL"
            msg18 = "กำลังตั้งค่า "
            msg19 = "กำลังสร้างฐานข้อมูล"
            msg20 = "โปรแกรม Crystal Report"
            msg21 = "ไม่สามารถนำเข้าข้อมูล"
            msg22 = "ได้ทำการติดตั้งโปรแกรมเสร็จเรียบร้อยแล้ว...กรุณาอย่าลืมที่จะลงทะเบียนตัวโปรแกรม"
            msg23 = "เปิดใช้งานโปรแกรมเดี๋ยวนี้"
            msg24 = "เสร็จสิ้น"
            msg25 = "ดาวน์โหลด"
            msg26 = "ดาวน์โหลดและติดตั้งแบบอัตโนมัติ"
            msg27 = "ไม่พบโฟลเดอร์ "
            Msg28 = "กำลังดาวน์โหลดโปรแกรมปรับปรุง..."
            Msg29 = "ไม่สามารถเชื่อมต่ออินเทอร์เน็ตได้"
            msg30 = "กรุณาเชื่อมต่ออินเทอร์เน็ตแล้วลองใหม่อีกครั้ง"
            msg31 = "ต้องการออกจากการติดตั้งหรือไม่"
        End If
    End Sub

    ''' <summary>
    ''' Ends the installers that the setup started and that still run.
    ''' </summary>
    Public Sub stopandquit()
        ' Process names carry no extension. Each name goes to setup.checkAndKillProcess in turn,
        ' and a test starts a program named msiexec and expects it to be gone within five seconds.
        For Each Pname As String In {"msiexec", "mysqlinstanceconfig", "mysql", "UltraViewer_setup_6.2_en"}
            setup.checkAndKillProcess(Pname)
        Next
    End Sub

End Module
