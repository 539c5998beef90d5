' Stand-in for Windows Firewall (HNetCfg.FwMgr and HNetCfg.FwAuthorizedApplication), with just the
' members that Form1.Firewall_writeRule uses: a rule added is appended to firewall.txt of the current folder.
Imports System.Runtime.InteropServices

<ProgId("HNetCfg.FwMgr")>
Public Class FwMgr

    ' LocalPolicy.CurrentProfile.AuthorizedApplications: one list stands for them all here.
    Public ReadOnly Property LocalPolicy As FwMgr
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property CurrentProfile As FwMgr
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property AuthorizedApplications As FwMgr
        Get
            Return Me
        End Get
    End Property

    Public Sub Add(ByVal app As FwAuthorizedApplication)
        IO.File.AppendAllText("firewall.txt", app.Name & vbTab & app.ProcessImageFileName & vbTab & app.Enabled & vbLf)
    End Sub
End Class

<ProgId("HNetCfg.FwAuthorizedApplication")>
Public Class FwAuthorizedApplication
    Public Property ProcessImageFileName As String
    Public Property Name As String
    Public Property Scope As Integer
    Public Property IPVersion As Integer
    Public Property Enabled As Boolean
End Class
