' Shows a read-only summary of the exam reachable through the shared connection con, and handles
' shutdown when the user closes the form. On load, fetch_exam_details fills the labels from the
' first AdminConfig row and from the question and category counts. When the user closes the form,
' the application exits and, if a network is up, StrPid and the machine's host name are posted to
' a remote endpoint.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms

Namespace Examtestengine
Public Class frmexamproperties
    Private Sub frmexamproperties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                ' Application.Exit returns to this handler, so the request below still runs before
                ' shutdown completes.
                Application.Exit()
                ' Any failure in DNS lookup, the request or reading the reply is swallowed, so
                ' closing never shows an error.
                Try
                    If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then

                        ' This sets TLS 1.2 for the whole process, so it affects every later web
                        ' request too.
                        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                        Dim dataStream As Stream = Nothing
                        Dim requri As New Uri("https://www.productreg.example/myphp.php")
                        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(requri), HttpWebRequest)
                        Dim Host As String = Dns.GetHostName()
                        Dim hostentry As IPHostEntry = Dns.GetHostEntry(Host)
                        Dim strhostname As String = hostentry.HostName
                        ' The values are joined into key=value pairs without URL encoding.
                        Dim postdata As String = "productidvalue=" & StrPid & "&hname=" & strhostname
                        Dim sentdata As Byte() = Encoding.UTF8.GetBytes(postdata)
                        req.Method = "POST"
                        req.ContentType = "application/x-www-form-urlencoded"
                        dataStream = req.GetRequestStream()
                        dataStream.Write(sentdata, 0, sentdata.Length)
                        dataStream.Close()
                        Dim response As WebResponse = req.GetResponse()
                        dataStream = response.GetResponseStream()
                        Dim sr As New StreamReader(dataStream)
                        Dim returnstring As String = sr.ReadToEnd()
                        sr.Close()
                        dataStream.Close()
                        response.Close()
                    End If
                Catch ex As Exception
                End Try
        End Select

    End Sub
    Private Sub frmexamproperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fetch_exam_details()
    End Sub
    ''' <summary>
    ''' The three queries run one after another on con, and each reader is closed before the next
    ''' command runs.
    ''' </summary>
    Private Sub fetch_exam_details()
        Dim questionscount As Integer = 0
        Dim categoriescount As Integer = 0
        lblfilename.SelectionStart = 0
        lblfilename.Text = App_path()
        'First Fetch Admin Config
        Dim cmd As New OleDbCommand("select * from AdminConfig", con)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        ' If AdminConfig has no rows, the labels keep their designer placeholder text. Only the
        ' first row is read; a DBNull value in any of these columns shows as an empty label.
        If rdr.HasRows = True Then
            rdr.Read()
            lblexamname.Text = rdr("ExamName") & ""
            lblexamnumber.Text = rdr("ExamNum") & ""
            lbltimelimit.Text = rdr("MaxTime") & ""
            lblpassscore.Text = rdr("PassPercentage") & ""
            lblexams.Text = rdr("Exams") & ""
        End If
        rdr.Close()
        cmd = New OleDbCommand("select count(*) from questions", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows = True Then
            rdr.Read()
            ' count(*) always returns one row, and its value is converted implicitly, so 120
            ' questions shows as "120".
            questionscount = rdr.Item(0)
        End If
        rdr.Close()
        lblquestions.Text = questionscount
        cmd = New OleDbCommand("select count(*) from Categories", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows = True Then
            rdr.Read()
            categoriescount = rdr.Item(0)
        End If
        rdr.Close()
        lblsections.Text = categoriescount
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        ' Close raises FormClosing with UserClosing, so OK also exits the application and sends
        ' the post.
        Me.Close()
    End Sub
End Class
End Namespace
