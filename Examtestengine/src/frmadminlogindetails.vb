Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms.Control
Imports System.Net.Mail
Namespace Examtestengine
Public Class frmadminlogindetails
    Dim blnexists As Boolean
    Private Sub butenter_Click(sender As Object, e As EventArgs) Handles butenter.Click
        If validate_useract() = False Then
            Exit Sub
        Else
            save_useraccountdet_toserver()

        End If
    End Sub
    Private Function validate_useract() As Boolean
        Dim blnval As Boolean
        blnval = True
        If txtemailid.Text = "" Then
            MsgBox("Email Id cannot be blank")
            txtemailid.Focus()
            blnval = False
        Else
            If txtpassword.Text = "" Then
                MsgBox("Password cannot be blank")
                txtpassword.Focus()
                blnval = False
            Else
                If Len(txtpassword.Text) < 6 Then
                    MsgBox("Minimum password character is 6")
                    txtpassword.Focus()
                    blnval = False
                Else
                    If IsValidEmail(txtemailid.Text) = False Then
                        MsgBox("Please check the email id", MsgBoxStyle.Exclamation, "Invalid Email id")
                        blnval = False
                        txtemailid.Focus()
                    Else

                    End If


                End If
            End If
        End If
        Return blnval
    End Function
    Private Sub save_useraccountdet_toserver()
        Try

            Dim request As HttpWebRequest
            Dim uri As Uri

            'Start the web request
            Dim resp As WebResponse
            If (NetworkInterface.GetIsNetworkAvailable()) Then

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
                Dim rs As Stream = Nothing
                uri = New Uri(gserverurl & "/desktop_login.php")
                'Start the web request
                request = DirectCast(WebRequest.Create(uri), HttpWebRequest)
                Dim paramters As String = ""
                paramters = "&uemail=" & txtemailid.Text & "&pwd=" & Uri.EscapeDataString(txtpassword.Text)
                Dim bytedata As Byte() = Encoding.UTF8.GetBytes(paramters)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                rs = request.GetRequestStream()
                rs.Write(bytedata, 0, bytedata.Length)
                rs.Close()
                resp = request.GetResponse()
                Dim stream As Stream = resp.GetResponseStream()
                Dim obj As StreamReader = New StreamReader(stream)
                Dim srr As String = obj.ReadToEnd()
                If srr = 0 Then
                    MsgBox("Password provided for your email-id is incorrect")
                ElseIf srr = 1 Then
                    MsgBox("login successfull")
                    save_useraccountdetails_tolocaldatabase()
                    MyBase.Dispose()
                ElseIf srr = 2 Then
                    MsgBox("Your account is not activated.Please activate your account by clicking link in Email is sent to your Registered Email ID.")
                    update_admin_logintable()
                    MyBase.Dispose()
                ElseIf srr = 3 Then
                    MsgBox("You Email ID is now registered.Please activate your account by clicking link in Email is sent to your Registered Email ID. ")
                    update_admin_logintable()
                    MyBase.Dispose()
                ElseIf srr = 4 Then
                    MsgBox("Error occured,4")
                    update_admin_logintable()

                ElseIf srr = 5 Then
                    MsgBox("Error occured,5")
                    update_admin_logintable()

                End If
                obj.Close()
                stream.Close()
                resp.Close()
            Else
                Return
            End If
        Catch ex As Exception
            MsgBox("Login failed: " & ex.Message, MsgBoxStyle.Exclamation, "Login")
        End Try

    End Sub

    Private Sub save_useraccountdetails_tolocaldatabase()
        Dim cmdtst As OleDbCommand = New OleDbCommand("select * from admin_login where useremailid=?", con)
        cmdtst.Parameters.AddWithValue("?", txtemailid.Text)
        Dim dr As OleDbDataReader = cmdtst.ExecuteReader
        blnexists = dr.HasRows
        dr.Close()
        If Not blnexists Then
            ' Only a salted hash of the password is kept: a random salt and the PBKDF2 key, in Base64.
            Dim hash As New System.Security.Cryptography.Rfc2898DeriveBytes(txtpassword.Text, 16, 10000)
            cmdtst = New OleDbCommand("insert into admin_login(useremailid,userpass,logged) values(?,?," & True & ")", con)
            cmdtst.Parameters.AddWithValue("?", txtemailid.Text)
            cmdtst.Parameters.AddWithValue("?", Convert.ToBase64String(hash.Salt) & ":" & Convert.ToBase64String(hash.GetBytes(32)))
            cmdtst.ExecuteNonQuery()
        Else
            cmdtst = New OleDbCommand("update admin_login set logged= True where useremailid=?", con)
            cmdtst.Parameters.AddWithValue("?", txtemailid.Text)
            cmdtst.ExecuteNonQuery()
        End If
    End Sub
    Private Sub update_admin_logintable()
        Dim cmdtst As OleDbCommand = New OleDbCommand("update admin_login set logged= False where useremailid=?", con)
        cmdtst.Parameters.AddWithValue("?", txtemailid.Text)
        cmdtst.ExecuteNonQuery()
    End Sub
    Public Function IsAlphaNum(ByVal sString As String) As Boolean
        If sString Like "*[!0-9A-Za-z.@_-]*" Then
            IsAlphaNum = False
        Else
            IsAlphaNum = True
        End If
    End Function

    Public Function IsValidEmail(ByVal Email As String) As Boolean
        If IsAlphaNum(Email) = True Then
            IsValidEmail = True
            Dim A, B, C, D, E, F, G As Integer
            D = InStr(1, Email, " ", vbTextCompare)
            B = InStrRev(Email, "@", -1, vbTextCompare)
            A = InStr(1, Email, "@", vbTextCompare)
            E = InStr(1, Email, "@.", vbTextCompare)
            F = InStr(1, Email, ".@", vbTextCompare)
            C = InStr(A + 2, Email, ".", vbTextCompare)
            G = InStr(A + 2, Email, "..", vbTextCompare)
            If E > 0 Or F > 0 Or B <> A Or D > 0 Or A = 0 Or C = 0 Or G > 0 Or Strings.Right(Email, 1) = "." Then
                IsValidEmail = False
            End If
        Else
            IsValidEmail = False
        End If
    End Function
End Class
End Namespace
