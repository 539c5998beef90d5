' Stand-in for the remote-help installer: /VERYSILENT installs its service, which here means
' adding UltraViewService to services.txt of the current folder.
Module Setup
    Function Main(ByVal args As String()) As Integer
        If Array.IndexOf(args, "/VERYSILENT") < 0 Then Return 1
        IO.File.AppendAllText("services.txt", "UltraViewService" & vbLf)
        Return 0
    End Function
End Module
