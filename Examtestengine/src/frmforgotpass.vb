Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Namespace Examtestengine
''' <summary>
''' Forgot Password: the user gives the mobile number registered for the chosen email id and is shown
''' the password.
''' </summary>
Public Class frmforgotpass
    ''' <summary>
    ''' The email id chosen on the calling screen; the lookup matches it together with the mobile
    ''' number.
    ''' </summary>
    Dim stremailid As String

    Public Sub New(ByVal strmailid As String)
        InitializeComponent()
        stremailid = strmailid
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        ' Exactly ten digits and nothing else, so CLng below cannot fail.
        If Not New Regex("^[0-9]{10}$").IsMatch(txtmobilenumber.Text) Then
            MsgBox("Enter valid mobile number,10 digit number")
            txtmobilenumber.Text = ""
            txtmobilenumber.Focus()
            Exit Sub
        End If
        ' A row is found only when both the email id and the mobile number match the same
        ' candidate.
        Dim cmd As New OleDbCommand("select candpassword from Cand_Details where candemailid=? and candmobnum=?", con)
        cmd.Parameters.AddWithValue("@candemailid", stremailid)
        cmd.Parameters.AddWithValue("@candmobnum", CLng(txtmobilenumber.Text))
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        If rdr.Read() Then
            MsgBox("Your password is " & rdr.Item(0), MsgBoxStyle.Information, "Forgot Password")
            ' The reader is closed before the form closes; the other branch closes it as well, so
            ' the connection can run the next command.
            rdr.Close()
            Me.Close()
        Else
            rdr.Close()
            MsgBox("Mobile number is not registered")
        End If
    End Sub

    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
