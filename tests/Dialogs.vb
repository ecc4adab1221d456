Imports System.Windows.Forms

''' <summary>
''' Answers the modal dialogs a tested path shows, in order, and keeps their texts. It runs on the test's
''' own thread, from the message loop the modal dialog itself runs. An answer is the text of the button to
''' press, or "Button:value" to type the value (a file name, a note) first.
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
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not dialog.Modal OrElse Not dialog.Visible Then Continue For
            Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim controls = All(dialog)
            If text Is Nothing Then
                Messages.Add(String.Join(" ", {dialog.Text}.Concat(controls.OfType(Of Label).Select(Function(l) l.Text)).Concat(controls.OfType(Of TextBox).Where(Function(t) t.ReadOnly).Select(Function(t) t.Text))))
            Else
                Messages.Add(CStr(text.GetValue(dialog)))
            End If
            Dim answer() As String = If(Answers.Count > 0, Answers.Dequeue(), "OK").Split({":"c}, 2)
            If answer.Length > 1 Then
                Dim entry As Control = controls.FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                entry = If(entry, controls.First(Function(c) TypeOf c Is TextBox))
                entry.Text = answer(1)
            End If
            controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = answer(0)).PerformClick()
        Next
    End Sub

    Public Shared Function All(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(All(child))
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
