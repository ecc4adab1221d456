' Confirms a typed mobile number against the one stored in Cand_Details for the email in
' gstremailid: butok_Click fetches the stored number, then checks that the input is ten digits and
' matches it, and closes the form otherwise; the query needs the shared connection con already
' open.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Namespace Examtestengine
Public Class frmmobileverification

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    Private Sub frmmobileverification_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only UserClosing ends the whole application; any other close reason just closes this
        ' form.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                Application.Exit()
        End Select
    End Sub


    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        ' The lookup runs on every click, before the input checks; 0 means no candidate row
        ' matched the email. A number other than the stored one is not registered either.
        Dim mobnum As Long = functoret_mobilenum()
        If txtmobilenumber.Text = "" Then
            MsgBox("Please enter your mobile number")
            txtmobilenumber.Focus()
            Exit Sub
        ElseIf validate_mobilenum() = False Then
            MsgBox("Enter valid mobile number,10 digit number")
            txtmobilenumber.Text = ""
            txtmobilenumber.Focus()
            Exit Sub
        ElseIf mobnum = 0 OrElse mobnum <> CLng(txtmobilenumber.Text) Then
            MsgBox("Mobile number is not registered")
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The Long result passes through the String return type, and the caller converts it back to
    ''' Long.
    ''' </summary>
    Private Function functoret_mobilenum() As String
        Dim mobilenum As Long = 0
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("select * from Cand_Details where candemailid=?", con)
        cmd.Parameters.AddWithValue("@candemailid", gstremailid & "")
        rdr = cmd.ExecuteReader
        ' Only the first matching row is read; a missing row or a null candmobnum gives 0.
        If rdr.HasRows Then
            rdr.Read()
            mobilenum = IIf(IsDBNull(rdr!candmobnum), 0, rdr!candmobnum)
        End If
        rdr.Close()
        Return mobilenum
    End Function
    Private Function validate_mobilenum() As Boolean
        ' The anchors require the whole text to match, so "98765 4321" fails.
        Dim mobnumregex As New Regex("^[0-9]{10}$")
        If (mobnumregex.IsMatch(txtmobilenumber.Text)) Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
