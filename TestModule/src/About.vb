''' <summary>
''' Help > About: the program's name, version and copyright.
''' </summary>
''' <remarks></remarks>
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProductName.Text = "Computer Based Test Software"
        lblVersion.Text = "Version : " & My.Application.Info.Version.ToString
        lblCopyright.Text = "Copyright © LannoZos.com"
    End Sub

End Class
