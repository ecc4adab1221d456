Imports System.Windows.Forms

''' <summary>
''' Reaches the programs' forms as a user does: controls by name, clicks, and the forms that are open.
''' </summary>
Public Module Ui
    Public Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Function Find(ByVal form As Control, ByVal name As String) As Control
        Return Find(Of Control)(form, name)
    End Function

    ''' <summary>Shows the form; an error its Load raised, which Mono would only log, fails the test.</summary>
    Public Function Show(Of T As Form)(ByVal form As T) As T
        Dim failure As Exception = Nothing
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
        AddHandler Application.ThreadException, handler
        form.Show()
        RemoveHandler Application.ThreadException, handler
        If failure IsNot Nothing Then Throw New InvalidOperationException(form.Name & " failed to load", failure)
        Return form
    End Function

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault()
    End Function

    ''' <summary>Raises a control's Click or MouseDown as a mouse click does, for controls with no PerformClick.</summary>
    Public Sub Raise(ByVal target As Control, Optional ByVal handler As String = "OnClick")
        Dim method = GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If handler = "OnClick" Then
            method.Invoke(target, {EventArgs.Empty})
        Else
            method.Invoke(target, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        End If
    End Sub

    Public Sub CloseAll()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
    End Sub
End Module
