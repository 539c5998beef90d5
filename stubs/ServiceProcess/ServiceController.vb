' Stand-in for Windows' service list: ServiceController.GetServices lists the names in services.txt
' of the current folder, one a line; only the members that the setup calls.
Namespace System.ServiceProcess
    Public Class ServiceController

        Private ReadOnly name As String

        Private Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Public ReadOnly Property ServiceName As String
            Get
                Return name
            End Get
        End Property

        Public Shared Function GetServices() As ServiceController()
            Dim services As New List(Of ServiceController)
            If IO.File.Exists("services.txt") Then
                For Each line As String In IO.File.ReadAllLines("services.txt")
                    If line.Trim().Length > 0 Then services.Add(New ServiceController(line.Trim()))
                Next
            End If
            Return services.ToArray()
        End Function
    End Class
End Namespace
