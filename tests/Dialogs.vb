Imports System.Windows.Forms

''' <summary>
''' Answers the modal message boxes a tested path shows, in order, and keeps their texts. It runs on the
''' test's own thread, from the message loop the modal box itself runs.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As Queue(Of String)
    Private WithEvents Poll As New Timer With {.Interval = 30}

    Public Sub New(ParamArray answers() As String)
        Me.Answers = New Queue(Of String)(answers)
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible Then Continue For
            Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(CStr(text.GetValue(box)))
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "OK")
            box.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
