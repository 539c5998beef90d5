Imports System.IO
Imports System.Net
Public Class WebFileDownloader

    ''' <summary>
    ''' All four events are raised on the caller's thread, from inside DownloadFileWithProgress. The
    ''' size comes first, then one progress report per chunk, then either complete or failed.
    ''' </summary>
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)

    ''' <summary>
    ''' Downloads URL to Location and returns only when done, so that the caller's handlers
    ''' can move its step on before the next call.
    ''' </summary>
    Public Function DownloadFileWithProgress(ByVal URL As String, ByVal Location As String) As Boolean
        Try
            Using response As WebResponse = WebRequest.Create(URL).GetResponse()
                ' ContentLength is -1 when the server sends no length, and handlers receive that
                ' value as it stands.
                RaiseEvent FileDownloadSizeObtained(response.ContentLength)
                ' A 404 throws in GetResponse before this FileStream is opened, which is why the
                ' missing-file test finds no file. FileMode.Create replaces any earlier file at
                ' Location.
                Using input As Stream = response.GetResponseStream(), output As New FileStream(Location, FileMode.Create)
                    Dim buffer(8191) As Byte
                    Dim total As Long = 0
                    Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                    Do While count > 0
                        output.Write(buffer, 0, count)
                        total += count
                        ' The report is the running total, not the chunk size, so the last report
                        ' equals the file size: 50000 for the 50000-byte test file.
                        RaiseEvent AmountDownloadedChanged(total)
                        count = input.Read(buffer, 0, buffer.Length)
                    Loop
                End Using
            End Using
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex)
            Return False
        End Try
        RaiseEvent FileDownloadComplete()
        Return True
    End Function

    ''' <summary>
    ''' True when the download server answers, whatever its answer.
    ''' </summary>
    Public Function IsConnectedToInternet() As Boolean
        Try
            WebRequest.Create(backupserverUrl).GetResponse().Close()
            Return True
        Catch ex As WebException When ex.Response IsNot Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
