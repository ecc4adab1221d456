Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms.Control
Imports System.Net.Mail
Namespace Examtestengine
Public Class frmadminlogindetails
    ''' <summary>
    ''' Set by save_useraccountdetails_tolocaldatabase to whether admin_login already holds a row
    ''' for the entered email, and then used there to choose between insert and update.
    ''' </summary>
    Dim blnexists As Boolean
    ''' <summary>
    ''' The server is contacted only after every input check passes; on a failed check the form
    ''' stays open with focus on the field at fault.
    ''' </summary>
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
            Dim loginuri As Uri

            'Start the web request
            Dim resp As WebResponse
            ' When no network is available the method returns without any message or local change.
            If (NetworkInterface.GetIsNetworkAvailable()) Then

                ' Allows TLS 1.0, 1.1 and 1.2 for the whole process before the request to the
                ' server is created.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
                Dim requeststream As Stream = Nothing
                loginuri = New Uri(gserverurl & "/desktop_login.php")
                'Start the web request
                request = DirectCast(WebRequest.Create(loginuri), HttpWebRequest)
                Dim parameters As String = ""
                ' The password is escaped with EscapeDataString, while the email text goes into
                ' the body as typed; the leading "&" makes an empty first field.
                parameters = "&uemail=" & txtemailid.Text & "&pwd=" & Uri.EscapeDataString(txtpassword.Text)
                Dim bytedata As Byte() = Encoding.UTF8.GetBytes(parameters)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                requeststream = request.GetRequestStream()
                requeststream.Write(bytedata, 0, bytedata.Length)
                requeststream.Close()
                resp = request.GetResponse()
                Dim stream As Stream = resp.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(stream)
                Dim strresponse As String = reader.ReadToEnd()
                ' The reply text is compared with the numeric codes 0 to 5, so VB converts it to a
                ' number; a reply that does not convert throws and ends in the Catch, and a number
                ' outside 0 to 5 does nothing.
                If strresponse = 0 Then
                    MsgBox("Password provided for your email-id is incorrect")
                ElseIf strresponse = 1 Then
                    MsgBox("login successfull")
                    save_useraccountdetails_tolocaldatabase()
                    ' Only code 1 stores the account locally; codes 2 and 3 set logged to False
                    ' and close the form, and codes 4 and 5 set it False but leave the form open.
                    MyBase.Dispose()
                ElseIf strresponse = 2 Then
                    MsgBox("Your account is not activated.Please activate your account by clicking link in Email is sent to your Registered Email ID.")
                    update_admin_logintable()
                    MyBase.Dispose()
                ElseIf strresponse = 3 Then
                    MsgBox("You Email ID is now registered.Please activate your account by clicking link in Email is sent to your Registered Email ID. ")
                    update_admin_logintable()
                    MyBase.Dispose()
                ElseIf strresponse = 4 Then
                    MsgBox("Error occured,4")
                    update_admin_logintable()

                ElseIf strresponse = 5 Then
                    MsgBox("Error occured,5")
                    update_admin_logintable()

                End If
                reader.Close()
                stream.Close()
                resp.Close()
            Else
                Return
            End If
        Catch ex As Exception
            ' Network, server and local database failures inside the Try all end here with the
            ' exception text.
            MsgBox("Login failed: " & ex.Message, MsgBoxStyle.Exclamation, "Login")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the connection con to find the email in admin_login. A new email is inserted with
    ''' logged True and a hashed password. A known email only gets logged set to True, and its
    ''' stored password is left unchanged.
    ''' </summary>
    Private Sub save_useraccountdetails_tolocaldatabase()
        Dim cmd As OleDbCommand = New OleDbCommand("select * from admin_login where useremailid=?", con)
        cmd.Parameters.AddWithValue("?", txtemailid.Text)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        blnexists = dr.HasRows
        dr.Close()
        If Not blnexists Then
            ' Only a salted hash of the password is kept: a random salt and the PBKDF2 key, in Base64.
            Dim hash As New System.Security.Cryptography.Rfc2898DeriveBytes(txtpassword.Text, 16, 10000)
            ' True is concatenated into the SQL text, so only email and password are parameters;
            ' OleDb binds ? markers by position, so the AddWithValue calls must stay in this
            ' order.
            cmd = New OleDbCommand("insert into admin_login(useremailid,userpass,logged) values(?,?," & True & ")", con)
            cmd.Parameters.AddWithValue("?", txtemailid.Text)
            ' Stored as "salt:key": the 16-byte salt becomes 24 Base64 characters and the 32-byte
            ' key 44, giving 69 characters with the colon.
            cmd.Parameters.AddWithValue("?", Convert.ToBase64String(hash.Salt) & ":" & Convert.ToBase64String(hash.GetBytes(32)))
            cmd.ExecuteNonQuery()
        Else
            cmd = New OleDbCommand("update admin_login set logged= True where useremailid=?", con)
            cmd.Parameters.AddWithValue("?", txtemailid.Text)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Sets logged to False for the entered email; if no row has that email the update changes
    ''' nothing.
    ''' </summary>
    Private Sub update_admin_logintable()
        Dim cmd As OleDbCommand = New OleDbCommand("update admin_login set logged= False where useremailid=?", con)
        cmd.Parameters.AddWithValue("?", txtemailid.Text)
        cmd.ExecuteNonQuery()
    End Sub
    Public Function IsAlphaNum(ByVal sString As String) As Boolean
        ' [!...] matches any character other than digits, letters, '.', '@', '_' and '-', and the
        ' surrounding * let it match anywhere, so one such character rejects the string; an empty
        ' string passes.
        If sString Like "*[!0-9A-Za-z.@_-]*" Then
            IsAlphaNum = False
        Else
            IsAlphaNum = True
        End If
    End Function

    Public Function IsValidEmail(ByVal Email As String) As Boolean
        If IsAlphaNum(Email) = True Then
            IsValidEmail = True
            Dim intfirstat, intlastat, intdotafterat, intspace, intatdot, intdotat, intdoubledot As Integer
            intspace = InStr(1, Email, " ", vbTextCompare)
            intlastat = InStrRev(Email, "@", -1, vbTextCompare)
            intfirstat = InStr(1, Email, "@", vbTextCompare)
            intatdot = InStr(1, Email, "@.", vbTextCompare)
            intdotat = InStr(1, Email, ".@", vbTextCompare)
            intdotafterat = InStr(intfirstat + 2, Email, ".", vbTextCompare)
            intdoubledot = InStr(intfirstat + 2, Email, "..", vbTextCompare)
            If intatdot > 0 Or intdotat > 0 Or intlastat <> intfirstat Or intspace > 0 Or intfirstat = 0 Or intdotafterat = 0 Or intdoubledot > 0 Or Strings.Right(Email, 1) = "." Then
                IsValidEmail = False
            End If
        Else
            IsValidEmail = False
        End If
    End Function
End Class
End Namespace
