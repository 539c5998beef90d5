Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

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
