Imports System.Net
Public Class WebFileDownloader
    ''' <summary>
    ''' Fetches url over HTTP and writes what comes back to the file at path.
    ''' </summary>
    Sub DownloadFile(ByVal url As String, ByVal path As String)
        Using client As New WebClient
            client.DownloadFile(url, path)
        End Using
    End Sub
End Class
