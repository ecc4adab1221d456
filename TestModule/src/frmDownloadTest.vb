''' <summary>
''' Import Test Module (URL): downloads the .auth file at the URL the user types and imports it as the local
''' import does, then shows the launcher's list again.
''' </summary>
''' <remarks></remarks>
Public Class frmDownloadTest
    Public Shared usrresp As Boolean = False

    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Dim launcher As New frmTestModule
        Dim authFile As String = ""
        Try
            authFile = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileName(New Uri(txtUrl.Text.Trim).LocalPath))
        Catch ex As UriFormatException
        End Try
        If Not authFile.EndsWith(".auth") OrElse Not launcher.GetFile(txtUrl.Text.Trim, authFile) Then
            MsgBox("No test module (.auth file) could be downloaded from this URL.", MsgBoxStyle.Information, "Add Test Module")
            launcher.Dispose()
            Exit Sub
        End If
        usrresp = True
        launcher.Show()
        launcher.ImportTest(authFile)
        IO.File.Delete(authFile)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmDownloadTest_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not usrresp Then
            Dim launcher As New frmTestModule
            launcher.Show()
        End If
        usrresp = False
    End Sub

End Class
