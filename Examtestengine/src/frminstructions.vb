Imports System.Net
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading
Imports System.Management
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports Microsoft.Win32

Namespace Examtestengine
''' <summary>
''' Instructions screen shown before an exam starts. It loads the candidate photo and monitoring
''' settings, then its start label decides whether to open frmexam at once, count down to a
''' scheduled start time, or first prepare location, recording folders and the camera for online
''' exams.
''' </summary>
Public Class frminstructions
    ''' <summary>
    ''' Title passed in by the caller; it is copied to the Text of every frmexam this form opens.
    ''' </summary>
    Dim strexamtitle As String

    ''' <summary>
    ''' Countdown to the scheduled start. calculate_timeleft sets these three fields, and
    ''' Timer1_Tick lowers them by one second per tick.
    ''' </summary>
    Dim mintExamHrs As Integer
    Dim mintExamMins As Integer
    Dim mintExamSec As Integer
    ''' <summary>
    ''' Scheduled start time string read from AdminConfig by checkthestarttimeset. It stays empty
    ''' when the column is DBNull, and it is parsed as a time of day in proctocheckcountdowntimer.
    ''' </summary>
    Dim strstarttime As String = ""
    Dim struserid As String
    Dim strgroupname As String = ""
    ''' <summary>
    ''' The three monitoring flags are loaded only by checkfor_enablevideo, which runs only in exam
    ''' mode. Outside exam mode they keep their default False.
    ''' </summary>
    Dim blngeoloc As Boolean
    Dim blnimagecasting As Boolean
    Dim blnscrrec As Boolean

    ''' <summary>
    ''' Camera state: the device list from initialize_videodevice, the latest frame written by
    ''' Final_Video_NewFrame, and the running capture device.
    ''' </summary>
    Dim VideoCapture_Devices As AForge.Video.DirectShow.FilterInfoCollection
    Dim videobitmap As System.Drawing.Bitmap
    Dim Final_Video As AForge.Video.DirectShow.VideoCaptureDevice = Nothing

    Public Sub New(ByVal strtitle As String)
        InitializeComponent()
        strexamtitle = strtitle
    End Sub

    ''' <summary>
    ''' Only closes with CloseReason.UserClosing send the user back. Exam mode returns to frmmode
    ''' and any other mode returns to frmsettings; the form is then disposed.
    ''' </summary>
    Private Sub frminstructions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If gblnExamMode Then
                Dim frmmode1 As New frmmode
                frmmode1.Show()
            Else
                Dim examsettings As New frmsettings
                examsettings.Show()
            End If
            Dispose()
        End If
    End Sub

    Private Sub frminstructions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each visit to this screen starts with a zero login counter and an empty recording folder
        ' name. procto_create_directory fills the folder name in later.
        intnumoflogin = 0
        gstruservidfoldername = ""

        fetchuserphoto_fromdatabase()
        ' The countdown timer stays off until a scheduled start time is confirmed in
        ' proctocheckcountdowntimer.
        Timer1.Enabled = False

        lblenvideo.Visible = False
        If gblnExamMode Then
            ' This is the only place the monitoring flags are read. In other modes the label stays
            ' hidden and the flags stay False.
            checkfor_enablevideo()
        End If

    End Sub

    Private Sub lblstartexam_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblstartexam.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Loads the candidate photo for gstrsuser from Cand_Details, as a file name relative to
    ''' App_path(). defaultprofpic.jpg is used when there is no row, the name is "NA", or the named
    ''' file is missing. If the default file is also absent, the picture box is left unchanged.
    ''' </summary>
    Private Sub fetchuserphoto_fromdatabase()
        Dim dbCmd As New OleDbCommand("select candprofpic from Cand_Details where candemailid=?", con)
        dbCmd.Parameters.AddWithValue("@candemailid", If(gstrsuser, ""))
        Dim dbreader As OleDbDataReader = dbCmd.ExecuteReader

        If dbreader.HasRows Then
            dbreader.Read()
            Dim strpicname As String

            ' A DBNull value becomes "". That is not "NA", so the path tested is App_path() & "\",
            ' which File.Exists reports as missing because it names a folder. The default picture
            ' is then loaded.
            strpicname = IIf(IsDBNull(dbreader.Item(0)) = True, "", dbreader.Item(0))

            If Not (strpicname = "NA") Then
                If IO.File.Exists(App_path() & "\" & strpicname) Then
                    profpic.Load(IO.Path.GetFullPath(App_path() & "\" & strpicname))
                Else

                    If IO.File.Exists(App_path() & "\defaultprofpic.jpg") Then
                        profpic.Load(IO.Path.GetFullPath(App_path() & "\defaultprofpic.jpg"))
                    End If
                End If

            Else
                If IO.File.Exists(App_path() & "\defaultprofpic.jpg") Then
                    profpic.Load(IO.Path.GetFullPath(App_path() & "\defaultprofpic.jpg"))
                End If
            End If
        Else
            If IO.File.Exists(App_path() & "\defaultprofpic.jpg") Then
                profpic.Load(IO.Path.GetFullPath(App_path() & "\defaultprofpic.jpg"))
            End If
        End If
        dbreader.Close()
    End Sub

    ''' <summary>
    ''' Reads AdminConfig row 1 and returns True only when Enablescheduletime is set and starttime
    ''' is non-empty. It also stores the start time in strstarttime for proctocheckcountdowntimer.
    ''' With no row, blnschedule stays False and the result is False.
    ''' </summary>
    Private Function checkthestarttimeset() As Boolean
        Dim blnschedule As Boolean
        Dim dbcommand As OleDbCommand = New OleDbCommand("select * from AdminConfig where [Index] = 1 ", con)
        Dim dbreader As OleDbDataReader = dbcommand.ExecuteReader()
        If dbreader.HasRows Then
            dbreader.Read()
            blnschedule = dbreader("Enablescheduletime")
            strstarttime = IIf(IsDBNull(dbreader("starttime")), "", dbreader("starttime"))
        End If
        dbreader.Close()
        If blnschedule = True Then
            If Not (strstarttime = "") And Not (strstarttime = "") Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Compares the scheduled start with the current time of day and picks one of three outcomes. A
    ''' later start begins the countdown, an equal time to the second opens the exam, and an earlier
    ''' start shows a message and closes the form.
    ''' </summary>
    Private Sub proctocheckcountdowntimer()
        Dim strtimenow As String
        ' The current time is formatted as a 12-hour time-of-day string so that both values go
        ' through the same parse. Both then carry today's date and whole seconds, which makes an
        ' exact equality possible.
        strtimenow = Date.Now().ToString("hh:mm:ss tt")

        Dim dtstart As Date = Convert.ToDateTime(strstarttime)
        Dim dtnow As Date = Convert.ToDateTime(strtimenow)
        ' Fix truncates the minutes toward zero. For example, a start of 10:30:00 AM with now at
        ' 10:05:20 AM gives 24.67 minutes, which becomes 24.
        Dim intdiff As Integer = CInt(Fix(dtstart.Subtract(dtnow).TotalMinutes))

        ' A start time before the current time, including one past midnight, falls to the Else
        ' branch and blocks the exam.
        If Date.Compare(dtstart, dtnow) > 0 Then
            Timer1.Enabled = True

            Timer1.Start()
            calculate_timeleft(intdiff)

        ElseIf Date.Compare(dtstart, dtnow) = 0 Then
            Dim frmexam1 As New frmexam
            frmexam1.Text = strexamtitle
            frmexam1.Show()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Dispose()
        Else


            MsgBox("Time is over,you can't take the exam,change the start time or disable schedule time")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Splits a minute count into hours and minutes, with seconds fixed at 59 for the first
    ''' display. For example, 135 gives 2 hours and 15 minutes, shown as "02:15:59". A value of 0,
    ''' for less than a minute left, shows "00:00:59".
    ''' </summary>
    Private Sub calculate_timeleft(ByVal timediff As Integer)

        mintExamHrs = timediff \ 60
        mintExamMins = timediff Mod 60
        mintExamSec = 59

        ' The hour borrow only happens when the minute remainder is negative, which needs a
        ' negative timediff.
        If mintExamMins < 0 Then
            mintExamHrs = mintExamHrs - 1
            If mintExamHrs < 0 Then
                MsgBox("The exam will begin in few seconds", MsgBoxStyle.Information, "Exam Time")
                proctocheck_examcond()

            Else
                mintExamMins = 59
            End If
        Else
            mintExamSec = 59
        End If
        ' The Integer values are stored as strings and then compared with 10 through late-bound
        ' numeric conversion. A single digit gets a leading zero, so 5 becomes "05".
        Dim struserhrs As String = mintExamHrs
        Dim struserminute As String = mintExamMins
        Dim usersec As String = mintExamSec

        If struserhrs < 10 Then
            struserhrs = "0" & struserhrs
        End If
        If struserminute < 10 Then
            struserminute = "0" & struserminute
        End If
        If usersec < 10 Then
            usersec = "0" & usersec
        End If
        lbltime.Visible = True
        lbltime1.Visible = True
        lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, Drawing.FontStyle.Bold)
        lbltime.Text = (struserhrs & ":" & struserminute & ":" & usersec)

    End Sub

    ''' <summary>
    ''' Counts down one second per tick with a borrow chain from seconds to minutes to hours. For
    ''' example, 01:00:00 becomes 00:59:59. When the hours go below zero, the countdown ends and the
    ''' exam checks start.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        mintExamSec = mintExamSec - 1
        If mintExamSec < 0 Then
            mintExamMins = mintExamMins - 1
            If mintExamMins < 0 Then
                mintExamHrs = mintExamHrs - 1
                If mintExamHrs < 0 Then
                    ' The timer is disabled before the modal message box. The box pumps window
                    ' messages, so further ticks could otherwise run the exam checks again.
                    Timer1.Enabled = False
                    MsgBox("The exam will begin in few seconds", MsgBoxStyle.Information, "Exam Time...")
                    proctocheck_examcond()


                Else
                    mintExamMins = 59
                    mintExamSec = 59
                End If
            Else
                mintExamSec = 59
            End If
        End If
        Dim struserhrs As String = mintExamHrs
        Dim struserminute As String = mintExamMins

        Dim usersec As String = mintExamSec

        If struserhrs < 10 Then
            struserhrs = "0" & struserhrs
        End If
        If struserminute < 10 Then
            struserminute = "0" & struserminute
        End If
        If usersec < 10 Then
            usersec = "0" & usersec

        End If
        lbltime.Text = (struserhrs & ":" & struserminute & ":" & usersec)

    End Sub
    ''' <summary>
    ''' Requires an installed PDF reader first. If none is found, it offers to open the download
    ''' page through explorer.exe. Otherwise it applies the settings class and routes the user. In
    ''' exam mode with a real user it applies the schedule check and then the exam checks;
    ''' default_user and non-exam modes open frmexam directly.
    ''' </summary>
    Private Sub lblstartexam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblstartexam.Click
        Dim PID As Integer = 0
        If Not checkforadobereader_toopenthemanual() Then
            MsgBox("Acrobat Reader is not installed")
            If MsgBox("Do you want to install?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                PID = Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus)
            Else

            End If
        Else
            Dim setting1 As New DllManualSettings.ClsSettings
            'set settings
            setting1.ChangeSettings()
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            If gblnExamMode Then
                If Not (gstrsuser = "default_user") Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    ' With a schedule set, the exam opens either right away, when the time
                    ' matches, or from the timer later. Without a schedule, the online-exam checks
                    ' run immediately.
                    If checkthestarttimeset() Then
                        proctocheckcountdowntimer()
                    Else
                        proctocheck_examcond()
                    End If
                Else
                    Dim frmexam1 As New frmexam
                    frmexam1.Text = strexamtitle
                    frmexam1.Show()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Dispose()
                End If

            Else
                Dim frmexam1 As New frmexam
                frmexam1.Text = strexamtitle
                frmexam1.Show()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Dispose()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the online-exam preparation only when gblnexamonline is set: folders, then location,
    ''' then camera. It then opens frmexam and disposes this form. A missing location closes the
    ''' form. A failed camera check returns and leaves the form open, with the cursor reset, so the
    ''' user can try again.
    ''' </summary>
    Private Sub proctocheck_examcond()
        Dim intcamid As Integer = 0

        If gblnexamonline Then

            'create directory	
            procto_create_directory()
            If blngeoloc Then
                ' The exam is blocked only when both latitude and longitude are empty. If just one
                ' is empty, the checks continue.
                If gstrlat = "" And gstrlong = "" Then
                    MsgBox("Location for this device is off, please on the location using windows settings before taking the exam")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.Close()
                    Exit Sub
                End If

                fetch_userloc()
                ' Blocks the UI thread for ten seconds after the location request and before the
                ' camera check. The form does not respond during this time.
                Thread.Sleep(10000)
            Else
                ' The candidate exam details are saved to the server on this path only, when
                ' location is not required.
                save_candexamdetails_toserver()
            End If

            If Not (check_webcamera_ison()) Then
                MsgBox("Camera access for this device is off , please on the camera using windows settings before taking the exam or ask your exam supervisor" & vbCrLf & "to disable image casting feature in exam configuration")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

        End If
        Dim frmexam1 As New frmexam
        frmexam1.Text = strexamtitle
        frmexam1.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Dispose()
    End Sub

    ''' <summary>
    ''' Deletes any earlier location file named after the candidate with a "_loc" suffix in the
    ''' recording folder, so a new one can be written. It then calls procto_getuserloc.
    ''' </summary>
    Private Sub fetch_userloc()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim struniquefilename As String
        struniquefilename = getuniquefilename()
        struniquefilename = struniquefilename & "_loc"

        Dim strnewfilename As String = App_path() & "\user_video\" & gstruservidfoldername & "\" & struniquefilename & ".txt"

        If IO.File.Exists(strnewfilename) Then
            IO.File.Delete(strnewfilename)
        End If
        procto_getuserloc()
    End Sub

    Private Function getuniquefilename() As String
        Dim struniquefilename As String = gstremailid

        struniquefilename = Replace(struniquefilename, ".", "")
        struniquefilename = Replace(struniquefilename, "@", "")
        struniquefilename = Replace(struniquefilename, "-", "")

        Return struniquefilename

    End Function

    ''' <summary>
    ''' Resolves the candidate id and user_id for gstremailid. It then looks up the exam group
    ''' (typeid 'eg') by exam or sub-test name, and checks for a candidate-group row (typeid 'cg')
    ''' for that group and candid. If the 'cg' row is missing, strgroupname keeps the exam group
    ''' value.
    ''' </summary>
    Private Sub fetch_candidandgroupname()

        Dim candid As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strexamname As String = ""
        Dim strgrouplink_query As String = ""
        Dim strtestcat As String

        strtestcat = functoret_mainorsubtest()

        cmd = New OleDbCommand("select * from Cand_Details where candemailid=?", con)
        cmd.Parameters.AddWithValue("@candemailid", If(gstremailid, ""))
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            ' candid stays 0 when no candidate row exists, so the later 'cg' lookup then searches
            ' for candid 0.
            candid = dr("candid")
            struserid = dr("user_id")
        End If
        dr.Close()

        strexamname = functo_ret_examname()

        ' functoret_mainorsubtest returns only "mt" or "st", so one of these two queries is always
        ' chosen.
        If strtestcat = "mt" Then
            strgrouplink_query = "select * from Tbl_Examgrouplink where typeid='eg' and examname=?"
        ElseIf strtestcat = "st" Then
            strgrouplink_query = "select * from Tbl_Examgrouplink where typeid='eg' and subtestname=?"
        End If


        cmd = New OleDbCommand(strgrouplink_query, con)
        ' OleDb binds '?' placeholders by position. This single parameter fills whichever column
        ' the chosen query filters on, whatever its name says.
        cmd.Parameters.AddWithValue("@examname", If(strexamname, ""))
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strgroupname = dr("groupname")
        End If
        dr.Close()

        cmd = New OleDbCommand("select * from Tbl_Examgrouplink where groupname=? and candid=? and typeid='cg'", con)
        cmd.Parameters.AddWithValue("@groupname", If(strgroupname, ""))
        cmd.Parameters.AddWithValue("@candid", candid)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strgroupname = dr("groupname")
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Returns the first ExamName in AdminConfig, cut at the first '#' when one is present. For
    ''' example, "Physics#Unit1" gives "Physics" and "Physics" stays "Physics". It returns "" when
    ''' there is no row.
    ''' </summary>
    Private Function functo_ret_examname() As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        Dim strexamname As String
        Dim strtemp As String
        Dim strarray() As String
        strexamname = ""

        cmd = New OleDbCommand("SELECT ExamName FROM AdminConfig ", con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strexamname = dr(0)
        End If

        dr.Close()


        strtemp = strexamname

        strarray = Split(strtemp, "#")
        If UBound(strarray) > 0 Then
            strexamname = strarray(0)
            Return strexamname
        Else
            Return strexamname
        End If

    End Function

    ''' <summary>
    ''' Classifies the exam from the same ExamName column. A '#' anywhere gives "st", so
    ''' "Physics#Unit1" is "st" and "Physics" is "mt". It keeps functo_ret_examname's split rule.
    ''' </summary>
    Private Function functoret_mainorsubtest() As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strtemp As String
        strtemp = ""
        cmd = New OleDbCommand("select ExamName from AdminConfig", con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strtemp = dr(0)
        End If
        dr.Close()
        Dim arrstr() As String

        arrstr = Split(strtemp, "#")
        If UBound(arrstr) > 0 Then
            Return "st"
        Else
            Return "mt"
        End If

    End Function

    ''' <summary>
    ''' For each enabled monitoring feature, ensures the local folder user_video\&lt;stem&gt;_vid
    ''' exists and creates the matching FTP folder if check_folderexists reports it absent. It also
    ''' sets gstruservidfoldername. With image casting off, the name is set to "NA", but screen
    ''' recording or geolocation then overwrite it with the same "_vid" name.
    ''' </summary>
    Private Sub procto_create_directory()
        Dim struniquefilename As String
        If blnimagecasting Then
            struniquefilename = getuniquefilename()
            struniquefilename = struniquefilename & "_vid"
            gstruservidfoldername = struniquefilename

            If Not (IO.Directory.Exists(App_path() & "\user_video")) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video")
            End If

            If Not (IO.Directory.Exists(App_path() & "\user_video\" & struniquefilename)) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video\" & struniquefilename)
            End If

            If Not (check_folderexists()) Then
                FtpFolderCreate()
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Only the image-casting branch creates the XML file. The screen-recording and
            ' geolocation branches prepare folders only.
            procto_createxmlfile()
        Else
            gstruservidfoldername = "NA"

        End If

        If blnscrrec Then
            If Not (IO.Directory.Exists(App_path() & "\user_video")) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video")
            End If

            struniquefilename = getuniquefilename()
            struniquefilename = struniquefilename & "_vid"
            gstruservidfoldername = struniquefilename
            If Not (IO.Directory.Exists(App_path() & "\user_video")) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video")
            End If

            If Not (IO.Directory.Exists(App_path() & "\user_video\" & struniquefilename)) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video\" & struniquefilename)
            End If

            If Not (check_folderexists()) Then
                FtpFolderCreate()
            End If

            Me.Cursor = Cursors.WaitCursor
        End If

        If blngeoloc Then
            If Not (IO.Directory.Exists(App_path() & "\user_video")) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video")
            End If

            struniquefilename = getuniquefilename()
            struniquefilename = struniquefilename & "_vid"
            gstruservidfoldername = struniquefilename
            If Not (IO.Directory.Exists(App_path() & "\user_video")) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video")
            End If

            If Not (IO.Directory.Exists(App_path() & "\user_video\" & struniquefilename)) Then
                IO.Directory.CreateDirectory(App_path() & "\user_video\" & struniquefilename)
            End If

            If Not (check_folderexists()) Then
                FtpFolderCreate()
            End If

            Me.Cursor = Cursors.WaitCursor
        End If

    End Sub

    ''' <summary>
    ''' Reads the location file line by line after trimming each line. Lines that begin with
    ''' "Lattitude" or "Longitude", spelled as in the file, go to the extract helpers. InStr equal
    ''' to 1 means the word is at the start of the line.
    ''' </summary>
    Private Sub proctoreadlocfromfile()
        Dim strnewline As String = ""
        Dim struniquefilename As String

        struniquefilename = getuniquefilename()
        struniquefilename = struniquefilename & "_loc"

        Dim strnewfilename As String = App_path() & "\user_video\" & gstruservidfoldername & "\" & struniquefilename & ".txt"
        If IO.File.Exists(strnewfilename) Then

            Dim fs As New System.IO.FileStream(strnewfilename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)

            Do While sr.Peek <> -1
                strnewline = sr.ReadLine()
                strnewline = Trim(strnewline)
                If InStr(strnewline, "Lattitude") = 1 Then
                    proctoextractlatitude(strnewline)
                ElseIf InStr(strnewline, "Longitude") = 1 Then
                    proctoextractlongitude(strnewline)

                End If
            Loop
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Splits a "Name: value" line on colons and trims the part after the first colon. The line
    ''' must contain a colon, or index 1 does not exist.
    ''' </summary>
    Private Sub proctoextractlatitude(ByVal strnewline As String)
        Dim stemp() As String
        stemp = Split(strnewline, ":")
        stemp(1) = Trim(stemp(1))

    End Sub

    Private Sub proctoextractlongitude(ByVal strnewline As String)

        Dim stemp() As String

        stemp = Split(strnewline, ":")
        stemp(1) = Trim(stemp(1))

    End Sub


    ''' <summary>
    ''' Returns column ordinal 4 of the Cand_Details row for gstrsuser, or "" when there is no row.
    ''' With select *, the ordinal depends on the table's column order.
    ''' </summary>
    Private Function functo_ret_adminid() As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim stradminid As String
        stradminid = ""

        cmd = New OleDbCommand("select * from Cand_Details where candemailid=?", con)
        cmd.Parameters.AddWithValue("@candemailid", If(gstrsuser, ""))
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()

            stradminid = dr.Item(4)

        End If
        dr.Close()

        Return stradminid


    End Function

    ''' <summary>
    ''' Converts gintExamTime from minutes to an "hours.minutes" string without zero padding. For
    ''' example, 135 gives "2.15" and 65 gives "1.5".
    ''' </summary>
    Private Function functoretexamduration() As String
        Dim hours As Short
        Dim minutes As Short

        hours = gintExamTime \ 60 ' extract hour
        minutes = gintExamTime Mod 60
        Dim strduration As String = hours & "." & minutes

        Return strduration


    End Function

    ''' <summary>
    ''' Creates the remote folder root/User&lt;admin id&gt;_&lt;exam
    ''' name&gt;/user_video/&lt;recording folder&gt; with an FTP MKD request. It returns True only
    ''' on success. No response from the server, status 550, or any other error ends the loop with
    ''' False. A not-logged-in status shows frmftplogin and retries, with at most five prompts.
    ''' </summary>
    Private Function FtpFolderCreate() As Boolean
        Dim rootftppath As String = functoretfinalftppath()


        Dim strexamname As String = functo_ret_examname()
        Dim strcandid As String = functo_ret_adminid()
        Dim strenginefoldername As String = "User" & strcandid & "_" & strexamname
        Dim requestDir As FtpWebRequest
        Dim intloginattempts As Integer = 0
        Dim blnaskftplogin As Boolean = False


        ' Called once before the first request, before any credentials are used.
        checkfor_ftploginfile()


        Dim blncreated As Boolean = False
        Do

            If blnaskftplogin = True Then
                Dim frmftplogin1 As New frmftplogin()
                frmftplogin1.ShowDialog()
                blnaskftplogin = False

                ' Counts completed prompts. The retry test allows a prompt only while this count
                ' is below 5, so after the fifth prompt a further login failure ends the loop.
                intloginattempts = intloginattempts + 1

            End If

            ' This protocol setting applies to the whole process and is set again on every
            ' attempt.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12

            ' MKD creates only the last path segment, so the exam folder and its user_video folder
            ' must already exist on the server.
            requestDir = CType(FtpWebRequest.Create(rootftppath & "/" & strenginefoldername & "/user_video/" & gstruservidfoldername), FtpWebRequest)

            requestDir.Credentials = New NetworkCredential(gstrserusername, gstrserpasswd)

            requestDir.Method = WebRequestMethods.Ftp.MakeDirectory

            Try
                Using resp As FtpWebResponse = CType(requestDir.GetResponse(), FtpWebResponse)
                    blncreated = True
                    Exit Do
                End Using
            Catch ex As WebException
                Dim response As FtpWebResponse = CType(ex.Response, FtpWebResponse)
                If response Is Nothing Then
                    blncreated = False
                    Exit Do
                End If
                If response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                    blncreated = False
                    Exit Do
                ElseIf FtpStatusCode.NotLoggedIn = response.StatusCode Then

                    If intloginattempts < 5 And gblnftplogincancel = False Then
                        MessageBox.Show("FTP login failed,please enter FTP login details")

                        blnaskftplogin = True
                        Continue Do
                    Else
                        MsgBox("Login failed or cancelled")
                        blnaskftplogin = False
                        ' Clears the cancel flag so the next call starts with full login prompting
                        ' again.
                        gblnftplogincancel = False
                        blncreated = False
                        Exit Do
                    End If

                End If
                Exit Do
            End Try
        Loop
        Return blncreated

    End Function

    ''' <summary>
    ''' Loads the image-casting, geolocation and screen-recording flags from AdminConfig row 1.
    ''' Then, for online exams only, it sets the notice text from the image-casting and
    ''' screen-recording flags. Geolocation never changes the notice.
    ''' </summary>
    Private Sub checkfor_enablevideo()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader


        cmd = New OleDbCommand("SELECT imagecasting,geolocation,videocasting FROM AdminConfig where [Index] = 1 ", con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnimagecasting = dr.Item("imagecasting")
            blngeoloc = dr.Item("geolocation")
            blnscrrec = dr.Item("videocasting")
        End If
        dr.Close()

        If gblnexamonline Then
            If blnimagecasting = True And blnscrrec = True Then
                lblenvideo.Visible = True
                lblenvideo.Text = "You are monitored online during the test duration with the help of a " & vbCrLf & "webcam or USB WEB cam." & vbCrLf & vbCrLf & "Your System Screen will be recorded for exam duration"
            ElseIf blnimagecasting = False And blnscrrec = True Then
                lblenvideo.Visible = True
                lblenvideo.Text = "Your System Screen will be recorded for exam duration"
            ElseIf blnimagecasting = True And blnscrrec = False Then
                lblenvideo.Visible = True
                lblenvideo.Text = "You are monitored online during the test duration with the help of a " & vbCrLf & "webcam or USB WEB cam."

            Else
                lblenvideo.Visible = False
                lblenvideo.Text = ""
            End If
        Else
            lblenvideo.Visible = False
            lblenvideo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Scans the reader product key under HKLM\Software for version subkeys. It returns True if any
    ''' version has an InstallPath subkey. A missing vendor key or product key gives False.
    ''' </summary>
    Private Function checkforadobereader() As Boolean
        Dim adobereaderkey As RegistryKey
        Dim reader As RegistryKey
        Dim installkey As RegistryKey
        Dim installpath As String
        Dim strversion As String = ""
        Dim badobereaderinstalled As Boolean = False

        Dim adobereaderinstalled As Boolean = False

        adobereaderkey = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If (adobereaderkey IsNot Nothing) Then

            reader = adobereaderkey.OpenSubKey("Acrobat Reader")

            If reader IsNot Nothing Then

                Dim strversions As String() = reader.GetSubKeyNames()

                For Each s As String In strversions

                    strversion = s

                    installkey = reader.OpenSubKey(s & "\InstallPath", False)

                    If installkey IsNot Nothing Then

                        installpath = CStr(installkey.GetValue(""))

                        badobereaderinstalled = True

                        installkey.Close()

                    End If

                Next

                reader.Close()

                adobereaderkey.Close()

            Else

                badobereaderinstalled = False

            End If

        Else

            badobereaderinstalled = False

        End If

        If badobereaderinstalled = True Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns True without touching the camera when image casting is off. Otherwise it starts the
    ''' first video input device and, after the two-second wait in start_video, reports True only if
    ''' a frame has arrived. Exceptions during cleanup are swallowed and do not change the result
    ''' already set.
    ''' </summary>
    Private Function check_webcamera_ison() As Boolean
        Dim blncheckcam As Boolean = True

        If blnimagecasting Then
            If initialize_videodevice() Then
                start_video()
                Try
                    If Not (videobitmap Is Nothing) Then
                        blncheckcam = True
                        stop_camera()

                    Else
                        blncheckcam = False
                        stop_camera()
                        Exit Try
                    End If

                    ' Detaches the handler and stops the device before releasing the captured
                    ' frame, so no new frame is assigned while it is released.
                    RemoveHandler Final_Video.NewFrame, AddressOf Final_Video_NewFrame

                    Final_Video.Stop()
                    videobitmap.Dispose()
                    videobitmap = Nothing

                Catch ex As Exception

                End Try
            Else
                blncheckcam = False
            End If

        Else
            blncheckcam = True
        End If
        Return blncheckcam


    End Function

    ''' <summary>
    ''' Acts only on a running device. It stops capture, disposes the last frame, signals stop and
    ''' removes the frame handler.
    ''' </summary>
    Private Sub stop_camera()
        If Not Final_Video Is Nothing Then
            If Final_Video.IsRunning Then
                Final_Video.Stop()
                If Not videobitmap Is Nothing Then
                    videobitmap.Dispose()
                End If
                Final_Video.SignalToStop()
                RemoveHandler Final_Video.NewFrame, AddressOf Final_Video_NewFrame

            End If

        End If
    End Sub

    ''' <summary>
    ''' Always uses device index 0, so initialize_videodevice must have found at least one device.
    ''' The removal before AddHandler keeps a single subscription. The two-second sleep on the UI
    ''' thread gives the capture thread time to deliver the first frame that check_webcamera_ison
    ''' looks for.
    ''' </summary>
    Private Sub start_video()
        Final_Video = New AForge.Video.DirectShow.VideoCaptureDevice(VideoCapture_Devices(0).MonikerString)
        RemoveHandler Final_Video.NewFrame, AddressOf Final_Video_NewFrame
        AddHandler Final_Video.NewFrame, AddressOf Final_Video_NewFrame
        Final_Video.Start()
        Thread.Sleep(2000)

    End Sub

    ''' <summary>
    ''' Runs on the capture thread for each frame. The frame is cloned because the library releases
    ''' it after handlers return. The new clone is stored before the old one is disposed, so this
    ''' handler never leaves videobitmap pointing at a bitmap it has disposed. Errors are swallowed
    ''' so the capture thread keeps running.
    ''' </summary>
    Private Sub Final_Video_NewFrame(ByVal sender As Object, ByVal eventArgs As AForge.Video.NewFrameEventArgs)
        Try
            Dim oldbitmap As System.Drawing.Bitmap = videobitmap
            videobitmap = DirectCast(eventArgs.Frame.Clone(), System.Drawing.Bitmap)
            If Not (oldbitmap Is Nothing) Then oldbitmap.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Function initialize_videodevice() As Boolean
        Dim strtemparr(0) As String
        Dim intnumcam As Integer
        ' Enumerates video input devices into the shared collection that start_video reads. The
        ' method returns True when at least one device is present.
        VideoCapture_Devices = New AForge.Video.DirectShow.FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)

        For Each Device As AForge.Video.DirectShow.FilterInfo In VideoCapture_Devices
            strtemparr(UBound(strtemparr)) = Device.Name

            ReDim Preserve strtemparr(UBound(strtemparr) + 1)
        Next
        intnumcam = VideoCapture_Devices.Count
        If intnumcam > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Checks the full product key first and falls back to checkforadobereader for the reader-only
    ''' key. It returns True if either scan finds a version with an InstallPath subkey.
    ''' </summary>
    Private Function checkforadobereader_toopenthemanual() As Boolean
        Dim adobereaderkey As RegistryKey
        Dim reader As RegistryKey
        Dim installkey As RegistryKey
        Dim installpath As String
        Dim intcounter As Integer = 0
        Dim strversion As String = ""
        Dim badobereaderinstalled As Boolean = False

        Dim adobereaderinstalled As Boolean = False

        adobereaderkey = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If (adobereaderkey IsNot Nothing) Then

            reader = adobereaderkey.OpenSubKey("Adobe Acrobat")

            If reader IsNot Nothing Then

                Dim strversions As String() = reader.GetSubKeyNames()

                For Each s As String In strversions

                    strversion = s

                    installkey = reader.OpenSubKey(s & "\InstallPath", False)

                    If installkey IsNot Nothing Then

                        installpath = CStr(installkey.GetValue(""))

                        badobereaderinstalled = True

                        installkey.Close()

                    End If

                Next
                reader.Close()

                adobereaderkey.Close()

            Else

                badobereaderinstalled = False

            End If

        Else

            badobereaderinstalled = False

        End If
        If badobereaderinstalled = True Then

            Return True

        Else
            If checkforadobereader() = True Then

                Return True
            Else
                Return False
            End If

        End If

    End Function

End Class
End Namespace
