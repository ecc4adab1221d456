Imports System.Data.OleDb

Namespace Examtestengine
''' <summary>
''' The simulator's shared state: the open module database, the globals the screens pass to each
''' other, and the procedures that build an exam's question list.
''' </summary>
Public Module modcon
    Public con As OleDbConnection
    Dim gstrmodulepath As String = ""

    Public StrPid As String = "ExamSimulator"
    Public gserverurl As String = Configuration.ConfigurationManager.AppSettings("gserverurl")

    Public gstrsuser As String = ""
    Public gstremailid As String = ""
    Public gstrcname As String = ""
    Public gstrExamName As String = ""
    Public gstrexamcode As String = ""
    Public gstrExamDate As String = ""
    Public gstrExamTime As String = ""
    Public gintExTotQues As Integer
    Public gintDerMaxScore As Integer
    Public gintExamTime As Integer
    Public gblnExamMode As Boolean
    Public gblnFullExam As Boolean
    Public gblnmuser As Boolean
    Public gblnexamonline As Boolean
    Public gblncandres As Boolean
    Public gblncandres1 As Boolean
    Public gblnResOpen As Boolean
    Public gblnftplogincancel As Boolean
    Public gstruservidfoldername As String = ""
    Public gstrlat As String = ""
    Public gstrlong As String = ""
    Public gstrserusername As String = ""
    Public gstrserpasswd As String = ""
    Public gstrwatermarktext As String = ""
    Public gstrwatermarkimagepath As String = ""
    Public intnumoflogin As Integer

    ''' <summary>
    ''' The first argument is the module's folder under ProgramData\ExamEngine; the second picks the
    ''' first screen. The program ends when a first screen's close calls Application.Exit.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        open_module(args(0))
        If args.Length > 1 AndAlso args(1) = "sync" Then
            sync_results()
            Exit Sub
        End If
        functoret_firstscreen(If(args.Length > 1, args(1), "")).Show()
        Application.Run()
    End Sub

    ''' <summary>
    ''' Makes the module's folder App_path() and opens its author_db.mdb as con.
    ''' </summary>
    Public Sub open_module(ByVal strfolder As String)
        gstrmodulepath = IO.Path.GetFullPath(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ExamEngine", strfolder))
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path() & "\author_db.mdb;Jet OLEDB:Database Password=Exsim01")
        con.Open()
    End Sub

    ''' <summary>
    ''' The first screen the launcher asks for; with none, the mode screen.
    ''' </summary>
    Public Function functoret_firstscreen(ByVal strscreen As String) As Form
        Select Case strscreen
            Case "examprop"
                Return New frmexamproperties
            Case "results"
                Return New frmuserresultslogin
            Case "examconf"
                Return New frmexamconf("")
            Case Else
                Return New frmmode
        End Select
    End Function

    ''' <summary>
    ''' The folder of the test module the simulator was started on.
    ''' </summary>
    Public Function App_path() As String
        Return gstrmodulepath
    End Function

    ''' <summary>
    ''' Numbers the questions 1, 2, 3 ... in QId order. An exam's questions are picked by this serial number.
    ''' </summary>
    Public Sub update_qussno()
        Dim qids As List(Of Integer) = functoret_qids("select QId from Questions order by QId")
        For i As Integer = 0 To qids.Count - 1
            Dim cmd As New OleDbCommand("update Questions set QusSNo=? where QId=?", con)
            cmd.Parameters.AddWithValue("@QusSNo", i + 1)
            cmd.Parameters.AddWithValue("@QId", qids(i))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Puts the exam's questions into QuestIds and their answers into AnsIds. With blnserial the questions
    ''' are taken from strtable's serial number intstart on, else all of strtable's; blnorder keeps
    ''' them in order, else they are drawn at random. At most intnoofques are taken.
    ''' </summary>
    Public Sub FetchQuest(ByVal strtable As String, ByVal intnoofques As Integer, ByVal blnserial As Boolean, ByVal blnorder As Boolean, ByVal intstart As Short)
        Dim qids As List(Of Integer)
        If blnserial Then
            qids = functoret_qids("select QId from " & strtable & " where QusSNo >= ? order by QusSNo", intstart)
        Else
            qids = functoret_qids("select QId from " & strtable)
        End If
        If Not blnorder Then
            Dim rnd As New Random
            qids = qids.OrderBy(Function(q) rnd.Next()).ToList()
        End If
        If qids.Count > intnoofques Then qids.RemoveRange(intnoofques, qids.Count - intnoofques)

        Dim intansind As Integer = 0
        For i As Integer = 0 To qids.Count - 1
            Dim cmd As New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (?,?)", con)
            cmd.Parameters.AddWithValue("@Index", i + 1)
            cmd.Parameters.AddWithValue("@QId", qids(i))
            cmd.ExecuteNonQuery()
            For Each ansid As Integer In functoret_qids("select [Index] from Answers where QId = ? order by [Index]", qids(i))
                intansind += 1
                cmd = New OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (?,?,?)", con)
                cmd.Parameters.AddWithValue("@Index", intansind)
                cmd.Parameters.AddWithValue("@AnsId", ansid)
                cmd.Parameters.AddWithValue("@Qid", qids(i))
                cmd.ExecuteNonQuery()
            Next
        Next
    End Sub

    Public Sub Fetchquesfor_finalexam(ByVal strtable As String, ByVal intnoofques As Integer, ByVal blnserial As Boolean, ByVal blnorder As Boolean, ByVal intstart As Short)
        FetchQuest(strtable, intnoofques, blnserial, blnorder, intstart)
    End Sub

    Public Sub fetch_custquest(ByVal strtable As String, ByVal intnoofques As Integer, ByVal blnserial As Boolean, ByVal blnorder As Boolean)
        FetchQuest(strtable, intnoofques, blnserial, blnorder, 1)
    End Sub

    ''' <summary>
    ''' The first column of every row the query gives, as whole numbers.
    ''' </summary>
    Public Function functoret_qids(ByVal strsql As String, ByVal ParamArray values() As Object) As List(Of Integer)
        Dim qids As New List(Of Integer)
        Dim cmd As New OleDbCommand(strsql, con)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        While rdr.Read()
            qids.Add(rdr.Item(0))
        End While
        rdr.Close()
        Return qids
    End Function

    ''' <summary>
    ''' True when an exam was left unfinished: its questions' states are still in Question_status.
    ''' </summary>
    Public Function checkfor_lastattempted() As Boolean
        Return functoret_qids("select Qid from Question_status").Count > 0
    End Function

    ''' <summary>
    ''' Reads the user's location from the location device into gstrlat and gstrlong, both "" when
    ''' the device gives none.
    ''' </summary>
    Public Sub procto_getuserloc()
        Dim watcher As New System.Device.Location.GeoCoordinateWatcher
        watcher.TryStart(False, TimeSpan.FromSeconds(1))
        Dim location As System.Device.Location.GeoCoordinate = watcher.Position.Location
        If location.IsUnknown Then
            gstrlat = ""
            gstrlong = ""
        Else
            gstrlat = CStr(location.Latitude)
            gstrlong = CStr(location.Longitude)
        End If
        watcher.Stop()
    End Sub

    ''' <summary>
    ''' No screen or camera recording outlives its screen in this version, so there is nothing left to stop.
    ''' </summary>
    Public Sub close_video()
    End Sub

    ''' <summary>
    ''' Opens the score report of a stored result (ExamResults), with its category scores.
    ''' </summary>
    Public Sub show_scorereport(ByVal intresultid As Integer)
        Dim cmd As New OleDbCommand("select * from ExamResults where ResultId=?", con)
        cmd.Parameters.AddWithValue("@ResultId", intresultid)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        rdr.Read()
        Dim strres As String = String.Join("#", rdr("UserName"), rdr("ExamDate"), rdr("ExamTime"), rdr("ExamNum"), rdr("Grade"),
                                           "Score Obtained: " & rdr("Score"), "Max Score: " & rdr("MaxScore"), "Pass Score: " & rdr("PassScore"),
                                           rdr("Percentage"), rdr("Result"), rdr("PassPercentage"))
        Dim strcatscores() As String = Split(rdr("CatScores"), "|")
        rdr.Close()
        Dim frmreport As New frmscorereportviewer(strres, strcatscores)
        frmreport.Show()
    End Sub

    ''' <summary>
    ''' Sends the module's results that the results server (gserverurl) has not had yet, one request a
    ''' result, marks each one sent, and says how many went. A result that could not be sent stays for the
    ''' next sync.
    ''' </summary>
    Public Sub sync_results()
        If Not Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            MsgBox("Please check your Internet connection", MsgBoxStyle.Information, "Sync Results with Server")
            Exit Sub
        End If
        Dim intsent As Integer = 0
        Try
            For Each intresultid As Integer In functoret_qids("select ResultId from ExamResults where Synced is null or Synced = ?", False)
                Dim values As New Specialized.NameValueCollection
                Dim cmd As New OleDbCommand("select * from ExamResults where ResultId=?", con)
                cmd.Parameters.AddWithValue("@ResultId", intresultid)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader()
                rdr.Read()
                For Each strfield As String In {"UserName", "ExamDate", "ExamTime", "ExamNum", "Grade", "Score", "MaxScore", "Result", "CatScores"}
                    values.Add(strfield, CStr(rdr(strfield)))
                Next
                rdr.Close()
                values.Add("module", IO.Path.GetFileName(App_path()))
                Using client As New Net.WebClient
                    client.UploadValues(gserverurl & "/sync_results.php", values)
                End Using
                cmd = New OleDbCommand("update ExamResults set Synced=? where ResultId=?", con)
                cmd.Parameters.AddWithValue("@Synced", True)
                cmd.Parameters.AddWithValue("@ResultId", intresultid)
                cmd.ExecuteNonQuery()
                intsent += 1
            Next
            MsgBox(intsent & " result(s) sent to the server", MsgBoxStyle.Information, "Sync Results with Server")
        Catch ex As Net.WebException
            MsgBox("The results server could not be reached. " & intsent & " result(s) sent; the others are kept for the next sync.", MsgBoxStyle.Information, "Sync Results with Server")
        End Try
    End Sub

    ' The procedures below serve online exams (gblnexamonline), which nothing in this version starts.

    Public Function functoretfinalftppath() As String
        Return "ftp://" & New Uri(gserverurl).Host
    End Function

    ''' <summary>
    ''' The FTP folder is not looked up: FtpFolderCreate makes it and takes "already there" as done.
    ''' </summary>
    Public Function check_folderexists() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' FTP login saved by frmftplogin: user name and password on two lines of ftplogin.txt.
    ''' </summary>
    Public Sub checkfor_ftploginfile()
        If IO.File.Exists(App_path() & "\ftplogin.txt") Then
            Dim lines() As String = IO.File.ReadAllLines(App_path() & "\ftplogin.txt")
            gstrserusername = lines(0)
            gstrserpasswd = lines(1)
        End If
    End Sub

    Public Sub procto_createxmlfile()
        Dim doc As New Xml.XmlDocument
        doc.LoadXml("<exam/>")
        doc.DocumentElement.SetAttribute("user", gstremailid)
        doc.DocumentElement.SetAttribute("name", gstrExamName)
        doc.Save(App_path() & "\user_video\" & gstruservidfoldername & "\exam.xml")
    End Sub

    Public Sub save_candexamdetails_toserver()
        Try
            Using client As New Net.WebClient
                Dim values As New Specialized.NameValueCollection
                values.Add("uemail", gstremailid)
                values.Add("examname", gstrExamName)
                client.UploadValues(gserverurl & "/candexam.php", values)
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Module
End Namespace
