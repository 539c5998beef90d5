Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports main

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A download server on 127.0.0.1 for the tests: serves Files by path, 404 for the rest.
''' </summary>
Public Class TestServer
    Implements IDisposable

    Public ReadOnly Url As String
    Public ReadOnly Files As New Dictionary(Of String, Byte())
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        Url = "http://127.0.0.1:" & FreePort() & "/"
        listener.Prefixes.Add(Url)
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Private Sub Serve(ByVal result As IAsyncResult)
        If Not listener.IsListening Then Exit Sub
        Dim context As HttpListenerContext = listener.EndGetContext(result)
        listener.BeginGetContext(AddressOf Serve, Nothing)
        Dim path As String = context.Request.Url.AbsolutePath.Replace("//", "/")
        If Files.ContainsKey(path) Then
            context.Response.ContentLength64 = Files(path).Length
            context.Response.OutputStream.Write(Files(path), 0, Files(path).Length)
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class

Public Module Helpers

    ''' <summary>Calls a handler or other member of a form by name, as its event would.</summary>
    Public Function CallMember(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Return target.GetType().GetMethod(name, flags).Invoke(target, args)
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Function Bytes(ByVal count As Integer) As Byte()
        Dim data(count - 1) As Byte
        Call New Random(count).NextBytes(data)
        Return data
    End Function
End Module

''' <summary>
''' What each test starts from: a fresh folder standing in for the machine as the current folder, an
''' empty download folder, a download server, and the program's shared values as at its start.
''' </summary>
Public MustInherit Class MachineTest
    Implements IDisposable

    Protected ReadOnly server As New TestServer
    Protected ReadOnly machine As String = IO.Path.Combine(IO.Path.GetTempPath(), "machine-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly startFolder As String = Environment.CurrentDirectory

    Protected Sub New()
        IO.Directory.CreateDirectory(machine & "/downloads")
        Environment.CurrentDirectory = machine
        DownloadLocation = machine & "/downloads/"
        backupserverUrl = server.Url & "backup/"
        qaccUrl = server.Url & "qacc/"
        qaccUpdateUrl = server.Url & "qacc/update/"
        Prog2Install = "QACC"
        ProgUrl = qaccUrl
        lang = "th-th"
        quit = False
        MysqlUsername = ""
    End Sub

    ''' <summary>Form1 as setup opens it: loaded, shown, its Shown handler run.</summary>
    Protected Function OpenForm1() As Form1
        Dim form As Form1 = main.My.MyProject.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Runs one tick of Form1's step timer and stops the timer, as if its next tick had not come yet.</summary>
    Protected Sub Tick(ByVal form As Form1)
        CallMember(form, "Timer1_Tick", form, EventArgs.Empty)
        form.Timer1.Enabled = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program writes these beside its start folder, here the test host's.
        For Each name As String In {"MySql.Data.dll", "Ionic.zip.dll", "database.zip", "tag.txt", "update.zip"}
            IO.File.Delete(Application.StartupPath & "\" & name)
        Next
        Environment.CurrentDirectory = startFolder
        server.Dispose()
        main.My.MyProject.Forms.Form1 = Nothing
        main.My.MyProject.Forms.setup = Nothing
        main.My.MyProject.Forms.mysqlfrm = Nothing
        main.My.MyProject.Forms.msgfrmask = Nothing
    End Sub
End Class
