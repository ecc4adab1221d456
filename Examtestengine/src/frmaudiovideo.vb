Imports System.Drawing.Image
Namespace Examtestengine
Public Class frmaudiovideo
    ''' <summary>
    ''' A file name relative to App_path(), supplied by the constructor and resolved when the form
    ''' loads.
    ''' </summary>
    Dim strmediafile As String = ""
    Sub New(ByVal strfile As String)

        ' This call is required by the designer.
        InitializeComponent()
        strmediafile = strfile
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmaudiovideo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fetch_audiovideofile()
    End Sub
    Private Sub fetch_audiovideofile()
        Me.AxWindowsMediaPlayer1.URL = App_path() & "\" & strmediafile
        ' With autoStart set, playback begins as soon as the form loads.
        Me.AxWindowsMediaPlayer1.settings.autoStart = True

    End Sub
    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub frmaudiovideo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only for CloseReason.UserClosing is the player removed from the layout, closed and
        ' disposed before the form itself is disposed; other close reasons skip this cleanup.
        Select Case e.CloseReason
            Case CloseReason.UserClosing

                TableLayoutPanel1.Controls.Remove(AxWindowsMediaPlayer1)
                AxWindowsMediaPlayer1.close()
                AxWindowsMediaPlayer1.Dispose()
                AxWindowsMediaPlayer1 = Nothing
                MyBase.Dispose()
        End Select
    End Sub
End Class
End Namespace
