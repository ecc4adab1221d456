Imports System.Data.OleDb
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO
Imports DllManualSettings.ManSet
Imports System.Threading.Thread

Namespace Examtestengine
''' <summary>
''' Login form for viewing candidate results. On load it fills the user combo box, putting the
''' default user first when the admin setting allows it and then every candidate. On Enter it checks
''' the chosen user's password, except for default_user, and sets the shared user fields before
''' opening frmcandresults. Every query runs on the connection con, which must already be open. When
''' the user closes the form, the application exits and the product id and host name are posted to a
''' web endpoint.
''' </summary>
Public Class frmuserresultslogin

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub frmuserresultslogin_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user-initiated close quits the app and sends the post; other close reasons do
        ' nothing here.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                Application.Exit()

                ' Any network, DNS or HTTP failure is swallowed, so closing never shows an error.
                ' The response body is read but not used.
                Try
                    If NetworkInterface.GetIsNetworkAvailable() Then
                        ' Enables the listed protocol versions together so the HTTPS handshake can
                        ' use whichever one the server accepts.
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12 Or SecurityProtocolType.Ssl3
                        Dim stream As Stream = Nothing
                        Dim uri As New Uri("https://www.registration.example/myphp.php")
                        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(uri), HttpWebRequest)
                        Dim strhname As String = System.Net.Dns.GetHostName()
                        Dim ipHostEntry As Net.IPHostEntry = System.Net.Dns.GetHostEntry(strhname)
                        Dim strscname As String = ipHostEntry.HostName
                        ' Form-encoded body made of StrPid and the fully qualified host name that
                        ' DNS resolves for this machine.
                        Dim strpostdata As String = "productidvalue=" + StrPid + "&hname=" + strscname
                        Dim bytepostdata() As Byte = System.Text.Encoding.UTF8.GetBytes(strpostdata)
                        request.Method = "POST"
                        request.ContentType = "application/x-www-form-urlencoded"
                        stream = request.GetRequestStream()
                        stream.Write(bytepostdata, 0, bytepostdata.Length)
                        stream.Close()
                        Dim response As System.Net.WebResponse = request.GetResponse()
                        stream = response.GetResponseStream()
                        Dim sr As New System.IO.StreamReader(stream)
                        Dim responsecontent As String = sr.ReadToEnd()
                        sr.Close()
                        stream.Close()
                        response.Close()
                    End If
                Catch ex As Exception
                End Try

        End Select

    End Sub


    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' gstremailid is set to the selected text, because candidates are listed and looked up by
        ' their email id.
        gstrsuser = cbousername.Text
        gstremailid = gstrsuser
        If gstrsuser = "" Then
            MsgBox("Plese select the user name from drop down")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf gstrsuser = "default_user" Then
            gstrcname = cbousername.Text
        Else
            ' Sets gstrcname before the password check. The name is loaded even if the password
            ' then fails.
            fetchcnameforuser(gstrsuser)
            If txtpassword.Text = "" Then
                MsgBox("Please enter the password")
                txtpassword.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                Dim bCheck = checkforpassword()
                If Not bCheck Then
                    MsgBox("Wrong password")
                    txtpassword.Text = ""
                    txtpassword.Focus()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        gstrsuser = cbousername.Text
        gstremailid = gstrsuser
        Dim frm As New frmcandresults
        frm.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Releases this form once the results form is shown.
        Me.Dispose(False)

    End Sub
    ''' <summary>
    ''' Queries by gstrsuser rather than uname. The only caller passes gstrsuser, so both match. If
    ''' no row matches, gstrcname keeps its previous value.
    ''' </summary>
    Private Sub fetchcnameforuser(ByVal uname As String)
        Dim cmd = New OleDbCommand("select * from Cand_Details where candemailid=?", con)
        cmd.Parameters.AddWithValue("?", gstrsuser)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            ' Column 1 of Cand_Details holds the candidate name.
            gstrcname = rdr(1)
        End If
        rdr.Close()
    End Sub

    ''' <summary>
    ''' If no row matches, strpass stays "" and is compared with the trimmed input. The stored value
    ''' is compared exactly, while the typed text has its surrounding spaces trimmed.
    ''' </summary>
    Private Function checkforpassword() As Boolean
        Dim strpass As String = ""
        Dim cmd = New OleDbCommand("select candpassword from Cand_Details where candemailid=?", con)
        cmd.Parameters.AddWithValue("?", gstrsuser)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            strpass = rdr(0)
        End If
        rdr.Close()
        If strpass = Trim(txtpassword.Text) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub frmuserresultslogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: adddefusertocombobox clears the list and adds the default user, so it
        ' lands at index 0. fetch_userprofile then appends candidates without clearing.
        procto_addlogo()
        ' The password controls start hidden. cbousername_SelectedIndexChanged shows them for any
        ' user other than default_user.
        lblpassword.Visible = False
        txtpassword.Visible = False
        lblforgotpass.Visible = False
        If check_defaultuserenabled() Then
            adddefusertocombobox()
            cbousername.SelectedIndex = 0
        End If
        fetch_userprofile()
    End Sub

    Private Sub procto_addlogo()
        ' A custom banner is preferred and stretched to fit. Otherwise banner.png is loaded at the
        ' default size mode, and FromFile throws if that file is absent.
        If File.Exists(My.Application.Info.DirectoryPath & "\custombanner.png") Then
            piclogo.Image = Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\custombanner.png"))
            piclogo.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            piclogo.Image = Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\banner.png"))
        End If
    End Sub

    Private Sub adddefusertocombobox()
        cbousername.Items.Clear()
        Dim cmd As OleDbCommand
        ' Only the first Singuser_login row is used, and its column 1 becomes the default entry.
        cmd = New OleDbCommand("select * from Singuser_login", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            cbousername.Items.Add(dr.Item(1))
        Else
            cbousername.Text = "[SELECT]"
        End If
        dr.Close()
    End Sub

    Private Sub fetch_userprofile()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("select * from Cand_Details", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        If dr.HasRows Then
            Do While dr.Read()
                ' Column 2 of each Cand_Details row, the email id, is what the user picks and what
                ' later lookups match.
                cbousername.Items.Add(dr.Item(2))
            Loop
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Returns the Boolean in column 20 of the first AdminConfig row. If the table is empty the
    ''' value stays False, so the default user is not offered.
    ''' </summary>
    Private Function check_defaultuserenabled() As Boolean
        Dim bdefault As Boolean
        Dim cmd = New OleDbCommand("select * from AdminConfig", con)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        Dim bdefaultuser As Boolean
        If rdr.HasRows Then
            rdr.Read()
            bdefaultuser = rdr(20)

        End If
        rdr.Close()
        If bdefaultuser = True Then
            bdefault = True
        ElseIf bdefaultuser = False Then
            bdefault = False
        End If
        Return bdefault
    End Function

    Private Sub lblforgotpass_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblforgotpass.LinkClicked
        Dim frm As Form
        Dim strselectedemailid As String = ""
        strselectedemailid = cbousername.Text
        frm = New frmforgotpass(strselectedemailid)
        frm.ShowDialog()
    End Sub

    Private Sub cbousername_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbousername.KeyPress
        ' Swallows every keystroke so a user can only be chosen from the list, not typed.
        e.Handled = True
    End Sub

    Private Sub cbousername_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbousername.SelectedIndexChanged
        ' The password and forgot-password controls appear for any selection except default_user.
        If cbousername.Text <> "default_user" Then
            lblpassword.Visible = True
            txtpassword.Visible = True
            lblforgotpass.Visible = True
            txtpassword.Focus()

        Else
            lblpassword.Visible = False
            txtpassword.Visible = False
            lblforgotpass.Visible = False
        End If
    End Sub

End Class
End Namespace
