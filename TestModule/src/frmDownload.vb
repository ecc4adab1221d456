''' <summary>
''' Downloads the update from url, showing its progress. When it is done, frmTestModule.DownloadedFileLink
''' holds the saved file; DwCancel is set when the user cancels.
''' </summary>
''' <remarks></remarks>
Public Class frmDownload
    Public url As String = ""
    Public DwCancel As Boolean = False
    Private WithEvents client As Net.WebClient

    Private Sub frmDownload_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DwCancel = False
        frmTestModule.DownloadedFileLink = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileName(New Uri(url).LocalPath))
        client = New Net.WebClient
        client.DownloadFileAsync(New Uri(url), frmTestModule.DownloadedFileLink)
    End Sub

    Private Sub client_DownloadProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub client_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        DwCancel = e.Cancelled OrElse e.Error IsNot Nothing
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        client.CancelAsync()
    End Sub

End Class
