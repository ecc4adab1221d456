Imports System.Windows.Forms
Imports Examtestengine
Imports Xunit

''' <summary>
''' The simulator on the sample module, opened as its Sub Main opens it.
''' </summary>
Public Class SimulatorTests
    Implements IDisposable
    Private Const Folder As String = "Networking Basics_Jane Doe_01-02-26"
    Private ReadOnly Database As String

    ''' <summary>
    ''' Each test gets a fresh copy of the sample module, opened as the current module, with the
    ''' globals that some tests set cleared first.
    ''' </summary>
    Public Sub New()
        ResetProgramData()
        Database = IO.Path.Combine(MakeModule(Folder, SampleData), "author_db.mdb")
        open_module(Folder)
        ' These are module-level globals; the results tests set gstrsuser, so it is cleared here
        ' before every test.
        gblnResOpen = False
        gstrsuser = ""
        ' The key is written in every test, so it exists no matter which test runs first.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Adobe\Acrobat Reader\11.0\InstallPath").SetValue("", "/usr/bin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' Returns the question ids of the exam just built, in the order of their Index column.
    ''' </summary>
    Private Function QuestIds() As List(Of Integer)
        Return functoret_qids("select QId from QuestIds order by [Index]")
    End Function

    ''' <summary>
    ''' An empty argument is expected to give the mode screen; CType throws InvalidCastException if
    ''' any other form comes back.
    ''' </summary>
    Private Function ModeScreen() As frmmode
        Return Show(CType(functoret_firstscreen(""), frmmode))
    End Function

    ''' <summary>
    ''' Returns the exam choice panel's radio buttons in control order: the numbered exams first,
    ''' then Final Exam, Bookmarked and Incorrect.
    ''' </summary>
    Private Function Choices(ByVal mode As frmmode) As List(Of RadioButton)
        Return Find(mode, "panelselexam").Controls.OfType(Of RadioButton).ToList()
    End Function

    ''' <summary>Exam mode, the named choice, then Next; answers whatever the path asks.</summary>
    Private Function StartExam(ByVal choice As String, ParamArray answers() As String) As Dialogs
        ' Exam mode is clicked before the choice so that the panel holds the exam choices. Dialogs
        ' is created just before Next, so only the prompts that Next raises get the answers. It is
        ' returned undisposed so the caller can read Messages and then dispose it.
        Dim mode = ModeScreen()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        Choices(mode).First(Function(r) r.Text = choice).Checked = True
        Dim dialogs As New Dialogs(answers)
        Find(Of Button)(mode, "butnext").PerformClick()
        Return dialogs
    End Function

    Private Function ExamScreen(ByVal choice As String) As frmexam
        ' No prompts are expected on this path, so the scope closes at once. Raising lblstartexam
        ' on the instructions screen then opens the exam screen.
        StartExam(choice).Dispose()
        Raise(Find(OpenForm(Of frminstructions)(), "lblstartexam"))
        Return OpenForm(Of frmexam)()
    End Function

    Private Sub Choose(ByVal exam As frmexam, ParamArray answers() As String)
        ' ButtonBase covers both radio buttons and check boxes, so this one helper serves
        ' single-answer and multiple-answer questions.
        For Each answer As ButtonBase In Find(exam, "panelansoption").Controls.OfType(Of ButtonBase)
            If answers.Contains(answer.Text) Then Raise(answer)
        Next
    End Sub

    <Fact>
    Public Sub ExamDetailsShowsTheModule()
        ' The expected values come from SampleData: a 30-minute limit, a pass score of 50, two
        ' exams, four questions and two categories.
        Using details As Form = Show(functoret_firstscreen("examprop"))
            Assert.Equal("Networking Basics", Find(details, "lblexamname").Text)
            Assert.Equal("NB-101", Find(details, "lblexamnumber").Text)
            Assert.Equal("30", Find(details, "lbltimelimit").Text)
            Assert.Equal("50", Find(details, "lblpassscore").Text)
            Assert.Equal("2", Find(details, "lblexams").Text)
            Assert.Equal("4", Find(details, "lblquestions").Text)
            Assert.Equal("2", Find(details, "lblsections").Text)
            Assert.EndsWith(Folder, Find(details, "lblfilename").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ModeScreenOffersTheConfiguredExams()
        Dim mode = ModeScreen()
        Assert.Equal("Networking Basics Practice Tests", Find(mode, "grpmode").Text)
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        ' Exam mode lists one choice per configured exam (two here), followed by the three fixed
        ' choices.
        Assert.Equal({"Exam1", "Exam2", "Final Exam", "Bookmarked Questions only", "Incorrect Questions only"}, Choices(mode).Select(Function(r) r.Text))
        Assert.True(Choices(mode).All(Function(r) r.Enabled))
    End Sub

    <Fact>
    Public Sub AdminConfigNarrowsTheModesAndTheExams()
        ' ExamsEnabled='2' leaves only Exam2 selectable, FinalExam=0 turns off the final, and
        ' LearnMode=0 leaves exam mode checked. Take(3) reads Exam1, Exam2 and Final Exam.
        RunSql(Database, "update AdminConfig set ExamsEnabled='2', FinalExam=0, LearnMode=0")
        Dim mode = ModeScreen()
        Assert.False(Find(Of RadioButton)(mode, "rdolearnmode").Checked)
        Assert.True(Find(Of RadioButton)(mode, "rdoexammode").Checked)
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        Assert.Equal({False, True, False}, Choices(mode).Take(3).Select(Function(r) r.Enabled))
    End Sub

    <Fact>
    Public Sub ClearButtonsEmptyTheBookmarkedAndIncorrectListsAfterYes()
        RunSql(Database, "insert into BookMarkExam values (1); insert into incorrectquesexam values (2)")
        Dim mode = ModeScreen()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        ' No refuses the first bookmark clear, so the bookmark stays. Yes to the second bookmark
        ' clear and Yes to the incorrect clear then empty both tables.
        Using dialogs As New Dialogs("No", "Yes", "Yes")
            Raise(Find(mode, "butclearbookmark"), "OnMouseDown")
            Assert.Equal(1L, Scalar(Database, "select count(*) from BookMarkExam"))
            Raise(Find(mode, "butclearbookmark"), "OnMouseDown")
            Raise(Find(mode, "butclearincorques"), "OnMouseDown")
        End Using
        Assert.Equal(0L, Scalar(Database, "select count(*) from BookMarkExam"))
        Assert.Equal(0L, Scalar(Database, "select count(*) from incorrectquesexam"))
    End Sub

    <Fact>
    Public Sub NextBuildsTheNumberedExamFromItsPositions()
        ' With two questions per exam, Exam2 takes the questions at positions 3 and 4, followed by
        ' their answers 6 to 9 in order.
        StartExam("Exam2").Dispose()
        Assert.Equal({3, 4}, QuestIds())
        Assert.Equal({6, 7, 8, 9}, functoret_qids("select AnsId from AnsIds order by [Index]"))
        Assert.NotNull(OpenForm(Of frminstructions)())
    End Sub

    <Fact>
    Public Sub FinalExamDrawsNofQuesFromTheWholePool()
        StartExam("Final Exam").Dispose()
        Assert.Equal(2, QuestIds().Distinct().Count)
        Assert.True(QuestIds().All(Function(q) q >= 1 AndAlso q <= 4))
    End Sub

    <Fact>
    Public Sub BookmarkedExamTakesTheBookmarksAndSaysWhenThereAreNone()
        ' With no bookmarks, Next only gives a notice. CloseAll then clears the mode screen that
        ' was left open, before the test tries again with question 4 bookmarked.
        Using dialogs = StartExam("Bookmarked Questions only")
            Assert.Equal({"Bookmarked questions are not available"}, dialogs.Messages)
        End Using
        CloseAll()
        RunSql(Database, "insert into BookMarkExam values (4)")
        StartExam("Bookmarked Questions only").Dispose()
        Assert.Equal({4}, QuestIds())
    End Sub

    <Fact>
    Public Sub AnUnfinishedExamIsContinuedAfterYes()
        ' These Question_status rows make an unfinished exam. After Yes, the continued exam takes
        ' questions 3 and 1 from them, not Exam2's 3 and 4.
        RunSql(Database, "insert into Question_status values (1, 3, 'A'), (2, 1, 'NA')")
        Using dialogs = StartExam("Exam2", "Yes")
            Assert.Equal({"Do you want to continue with the previous exam?"}, dialogs.Messages)
        End Using
        Assert.Equal({3, 1}, QuestIds())
    End Sub

    <Fact>
    Public Sub ReadyToBeginOpensTheExamScreenWithTheFirstQuestion()
        ' Exam1 opens on question 1 with its two answers as radio buttons. The clock starts at the
        ' 30-minute limit, and Show Answer stays disabled in exam mode.
        Dim exam = ExamScreen("Exam1")
        Assert.Equal("Exam1", exam.Text)
        Assert.Equal("Which protocol is a link-state protocol?", Find(exam, "lblcaption").Text)
        Assert.Equal({"RIP", "OSPF"}, Find(exam, "panelansoption").Controls.OfType(Of RadioButton).Select(Function(r) r.Text))
        Assert.Equal("00:30:00", Find(exam, "lbltime").Text)
        Assert.False(Find(exam, "butshowans").Enabled)
    End Sub

    <Fact>
    Public Sub ChoicesBookmarksAndResetAreStored()
        Dim exam = ExamScreen("Exam1")
        ' Choosing OSPF stores answer id 2 and status A for question 1.
        Choose(exam, "OSPF")
        Assert.Equal(2L, Scalar(Database, "select Answer from AnsSelected where QId=1"))
        Assert.Equal("A", Scalar(Database, "select Status from Question_status where Qid=1"))
        Find(Of Button)(exam, "butnext").PerformClick()
        ' Question 2 takes two answers, which are stored as two AnsSelected rows.
        Choose(exam, "10.0.0.0/8", "192.168.0.0/16")
        Assert.Equal(2L, Scalar(Database, "select count(*) from AnsSelected where QId=2"))
        Raise(Find(exam, "chkbookmarkques"))
        Assert.Equal(2L, Scalar(Database, "select QId from BookMarkExam"))
        ' After Reset, question 2 has no stored answers and status NA; its button is Violet, while
        ' answered question 1's button stays Green.
        Find(Of Button)(exam, "butreset").PerformClick()
        Assert.Equal(0L, Scalar(Database, "select count(*) from AnsSelected where QId=2"))
        Assert.Equal("NA", Scalar(Database, "select Status from Question_status where Qid=2"))
        Assert.Equal(Drawing.Color.Violet, Find(exam, "qusbutpanel").Controls(1).BackColor)
        Assert.Equal(Drawing.Color.Green, Find(exam, "qusbutpanel").Controls(0).BackColor)
    End Sub

    <Fact>
    Public Sub EndExamScoresStoresTheResultAndShowsTheSummary()
        Dim exam = ExamScreen("Exam1")
        Assert.Equal("Networking Basics Practice Tests", Find(exam, "lblexamtitle").Text)
        ' The start stamp is read first, and the 1.1-second sleep makes the end time differ from
        ' it. The stored date and time still equal the start, which shows the result keeps the
        ' start time.
        Dim started As String = gstrExamDate & " " & gstrExamTime
        Threading.Thread.Sleep(1100)
        Choose(exam, "OSPF")
        Find(Of Button)(exam, "butnext").PerformClick()
        Choose(exam, "10.0.0.0/8", "8.8.8.0/24", "192.168.0.0/16")
        ' Yes ends the exam, and Cancel answers the prompt that follows.
        Using New Dialogs("Yes", "Cancel")
            Find(Of Button)(exam, "butexit").PerformClick()
        End Using
        Assert.Equal("default_user#NB-101#1#2#1#50#Pass#Beginner", String.Join("#", Scalar(Database, "select UserName||'#'||ExamNum||'#'||Score||'#'||MaxScore||'#'||PassScore||'#'||Percentage||'#'||Result||'#'||Grade from ExamResults")))
        Assert.Equal("1#Routing#1|", Scalar(Database, "select CatScores from ExamResults"))
        ' The wrongly answered question 2 joins the incorrect list, and Question_status is
        ' emptied, so no unfinished exam is offered later.
        Assert.Equal(2L, Scalar(Database, "select QId from incorrectquesexam"))
        Assert.Equal(0L, Scalar(Database, "select count(*) from Question_status"))
        Assert.Equal(started, Scalar(Database, "select ExamDate||' '||ExamTime from ExamResults"))
        Assert.NotNull(OpenForm(Of frmcatsubcatscore)())
        Assert.NotNull(OpenForm(Of frmmode)())
        ' The score report carries the same start stamp and exam number; after it is closed, none
        ' is left open.
        Dim report = OpenForm(Of frmscorereportviewer)()
        Assert.Equal(started & " NB-101", Find(report, "lbldate").Text & " " & Find(report, "lbltime").Text & " " & Find(report, "lblexamnum").Text)
        report.Close()
        Assert.Null(OpenForm(Of frmscorereportviewer)())
    End Sub

    <Fact>
    Public Sub FlashCardsAndNotesShowTheQuestionsExtras()
        Dim exam = ExamScreen("Exam2")
        ' OK closes the flash card. The first notes dialog gets OK with the note text, the second
        ' gets Cancel, and Close answers the media message. The fourth message names the
        ' question's media file in the module folder.
        Using dialogs As New Dialogs("OK", "OK:Layer 2 is data link", "Cancel", "Close")
            Find(Of Button)(exam, "butflashcard").PerformClick()
            Find(Of Button)(exam, "butnotes").PerformClick()
            Find(Of Button)(exam, "butnotes").PerformClick()
            Find(Of Button)(exam, "butaudflashcard").PerformClick()
            Assert.Equal("Layer 2.", dialogs.Messages(0))
            Assert.EndsWith(Folder & "\switch.mp4", dialogs.Messages(3))
        End Using
        ' Only the first note is stored; the cancelled second entry leaves it as it was.
        Assert.Equal("Layer 2 is data link", Scalar(Database, "select Notes from QuesNotes where QId=3"))
    End Sub

    <Fact>
    Public Sub ScheduledStartCountsDownAcrossTheHour()
        Dim start As DateTime = DateTime.Now.AddMinutes(60.5)
        If start.Date <> DateTime.Today Then Return ' a start time of day can't lie past midnight
        ' starttime is written as a 12-hour time with AM or PM.
        RunSql(Database, "update AdminConfig set Enablescheduletime=1, starttime='" & start.ToString("hh:mm:ss tt") & "'")
        StartExam("Exam1").Dispose()
        Dim instructions = OpenForm(Of frminstructions)()
        Raise(Find(instructions, "lblstartexam"))
        ' Right after the instructions screen starts, the countdown reads 01:00:59.
        Assert.Equal("01:00:59", Find(instructions, "lbltime").Text)
        ' Timer1 is read as a non-public instance property. Timer's protected OnTick is then
        ' invoked 60 times to raise Tick without waiting a real minute, which takes the display
        ' from 01:00:59 to 00:59:59, across the hour.
        Dim timer = instructions.GetType().GetProperty("Timer1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(instructions)
        For second As Integer = 1 To 60
            GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
        Next
        Assert.Equal("00:59:59", Find(instructions, "lbltime").Text)
    End Sub

    <Fact>
    Public Sub TimerPausesAndEndsTheExamAtZero()
        ' MaxTime=0 gives the exam no time, so it should end as soon as the timer runs.
        RunSql(Database, "update AdminConfig set MaxTime=0")
        Dim exam = ExamScreen("Exam1")
        ' The first click pauses the timer and relabels the button Start Timer; the second click
        ' resumes it.
        Find(Of Button)(exam, "butpausetime").PerformClick()
        Assert.Equal("Start Timer", Find(exam, "butpausetime").Text)
        Find(Of Button)(exam, "butpausetime").PerformClick()
        Using dialogs As New Dialogs("OK", "Cancel")
            Dim deadline = DateTime.Now.AddSeconds(5)
            ' Events are pumped for up to 5 seconds, or until the exam form is disposed, so the
            ' timer's ticks get a chance to fire.
            While Not exam.IsDisposed AndAlso DateTime.Now < deadline
                Application.DoEvents()
            End While
            Assert.Equal("Time is up, the exam ends now", dialogs.Messages(0))
        End Using
        ' An exam ended by the clock still stores one result.
        Assert.Equal(1L, Scalar(Database, "select count(*) from ExamResults"))
    End Sub

    <Fact>
    Public Sub LearnSettingsBuildTheChosenSetAndRefuseAnEmptyChoice()
        Dim mode = ModeScreen()
        ' Next in the default learn mode opens the settings screen, which refuses Next while no
        ' set is chosen.
        Find(Of Button)(mode, "butnext").PerformClick()
        Dim settings = OpenForm(Of frmsettings)()
        Using dialogs As New Dialogs()
            Find(Of Button)(settings, "butnext").PerformClick()
            Assert.Equal({"Please select the questions to learn"}, dialogs.Messages)
        End Using
        ' The sets offered are each exam plus All Questions; index 1 is Exam2, which gives
        ' questions 3 and 4.
        Assert.Equal({"Exam1", "Exam2", "All Questions"}, Find(Of ComboBox)(settings, "cboset").Items.Cast(Of String))
        Find(Of ComboBox)(settings, "cboset").SelectedIndex = 1
        Find(Of Button)(settings, "butnext").PerformClick()
        Assert.Equal({3, 4}, QuestIds())
        Assert.NotNull(OpenForm(Of frminstructions)())
    End Sub

    <Fact>
    Public Sub ShowAnswerInLearnModeMarksTheAnswerAndKeepsAWrongOne()
        Dim mode = ModeScreen()
        Find(Of Button)(mode, "butnext").PerformClick()
        Find(Of ComboBox)(OpenForm(Of frmsettings)(), "cboset").SelectedIndex = 0
        Find(Of Button)(OpenForm(Of frmsettings)(), "butnext").PerformClick()
        Raise(Find(OpenForm(Of frminstructions)(), "lblstartexam"))
        Dim exam = OpenForm(Of frmexam)()
        ' RIP is wrong, so Show Answer reports it and records question 1 as incorrect; choosing
        ' OSPF afterwards is reported as correct.
        Choose(exam, "RIP")
        Find(Of Button)(exam, "butshowans").PerformClick()
        Assert.Equal("Incorrectly answered", Find(exam, "lblansstatus").Text)
        Assert.Equal(1L, Scalar(Database, "select QId from incorrectquesexam"))
        Choose(exam, "OSPF")
        Find(Of Button)(exam, "butshowans").PerformClick()
        Assert.Equal("Correctly answered", Find(exam, "lblansstatus").Text)
        ' Yes ends the run, and learn mode returns to the settings screen.
        Using New Dialogs("Yes", "Cancel")
            Find(Of Button)(exam, "butexit").PerformClick()
        End Using
        Assert.NotNull(OpenForm(Of frmsettings)())
    End Sub

    Private Const Jane As String = "jane@example.org"

    <Fact>
    Public Sub ResultsLoginChecksTheCandidatesPassword()
        ' The user list holds default_user and the registered candidate's e-mail. An empty
        ' password and a wrong one are each refused, and the right one logs in.
        Dim login = Show(functoret_firstscreen("results"))
        Dim users = Find(Of ComboBox)(login, "cbousername")
        Assert.Equal({"default_user", Jane}, users.Items.Cast(Of Object).Select(Function(u) CStr(u)))
        users.SelectedIndex = 1
        Using dialogs As New Dialogs("OK", "OK")
            Find(Of Button)(login, "butenter").PerformClick()
            Find(Of TextBox)(login, "txtpassword").Text = "guess"
            Find(Of Button)(login, "butenter").PerformClick()
            Assert.Equal({"Please enter the password", "Wrong password"}, dialogs.Messages)
        End Using
        Find(Of TextBox)(login, "txtpassword").Text = "secret"
        Find(Of Button)(login, "butenter").PerformClick()
        ' A successful login sets gstrsuser and opens the candidate's results.
        Assert.Equal(Jane, gstrsuser)
        Assert.NotNull(OpenForm(Of frmcandresults)())
    End Sub

    <Fact>
    Public Sub PreviousResultsListTheUsersResultsNewestFirstAndOpenTheReport()
        ' Two results belong to the logged-in candidate and one to default_user; only the
        ' candidate's two are listed, newest first.
        RunSql(Database, "insert into ExamResults (UserName,ExamDate,ExamTime,ExamNum,Grade,Score,MaxScore,PassScore,Percentage,Result,PassPercentage,CatScores) values " &
               "('jane@example.org','1 Dec 2026','10:00:00','Exam1','Beginner',1,2,1,50,'Pass',50,'1#Routing#1|')," &
               "('jane@example.org','2 Dec 2026','11:00:00','Exam2','Expert',2,2,1,100,'Pass',50,'1#Switching#2|')," &
               "('default_user','3 Dec 2026','12:00:00','Exam1','Beginner',0,2,1,0,'Fail',50,'')")
        gstrsuser = Jane
        Dim results = Show(New frmcandresults)
        Dim rows = Find(Of ListView)(results, "lstresults").Items
        ' SubItems 0, 2 and 4 are read as the date, the exam number and the result.
        Assert.Equal({"2 Dec 2026 Exam2 Pass", "1 Dec 2026 Exam1 Pass"}, rows.Cast(Of ListViewItem).Select(Function(r) r.SubItems(0).Text & " " & r.SubItems(2).Text & " " & r.SubItems(4).Text))
        Dim mode = ModeScreen()
        ' While the results screen is open, Next on the mode screen opens no settings screen.
        Find(Of Button)(mode, "butnext").PerformClick()
        Assert.Null(OpenForm(Of frmsettings)())
        rows(0).Selected = True
        ' A folder named percscale.png stops the scale image from being written, so the report
        ' warns. The Save As dialog that follows is cancelled, and the report still opens for the
        ' selected Exam2 result.
        IO.Directory.CreateDirectory(IO.Path.Combine(ProgramData, Folder, "percscale.png"))
        Using dialogs As New Dialogs("OK", "Cancel")
            Find(Of Button)(results, "butview").PerformClick()
            Assert.StartsWith("The percentage scale could not be saved", dialogs.Messages(0))
            Assert.Equal("Save As", dialogs.Messages(1).Split(" "c)(0) & " " & dialogs.Messages(1).Split(" "c)(1))
        End Using
        Dim report = OpenForm(Of frmscorereportviewer)()
        Assert.Contains("Switching", Find(report, "rtxtreport").Text)
        Assert.Equal("Score Obtained: 2", Find(report, "lblscoreobt").Text)
    End Sub

    <Fact>
    Public Sub CustomExamKeepsItsSelectionAcrossSavesAndRefusesATakenName()
        ' Cells(4) is the selection check box. The first save creates the custom exam and the
        ' second updates it, so both selected questions end up under custexamind 1.
        Dim custom = Show(New frmcustomizeexam("a", 0, ""))
        Dim rows = Find(Of DataGridView)(custom, "datagrdcustomize").Rows
        Using dialogs As New Dialogs()
            Find(custom, "txtexamname").Text = "Routing Only"
            rows(0).Cells(4).Value = True
            Find(Of Button)(custom, "butsave").PerformClick()
            rows(1).Cells(4).Value = True
            Find(Of Button)(custom, "butsave").PerformClick()
            Assert.Equal({"Saved", "Updated"}, dialogs.Messages)
        End Using
        Assert.Equal({1, 2}, functoret_qids("select Qid from Cust_Ques_Exam where custexamind=1 order by Qid"))
        ' A second custom exam is added directly. Renaming it to "routing only" clashes with
        ' "Routing Only" regardless of case, so the rename is refused and its name stays
        ' unchanged.
        RunSql(Database, "insert into User_Cust_Exam values (2, 'Switching Only')")
        Dim other = Show(New frmcustomizeexam("e", 2, "Switching Only"))
        Using dialogs As New Dialogs()
            Find(other, "txtexamname").Text = "routing only"
            Find(Of Button)(other, "butsave").PerformClick()
            Assert.Equal({"Exam Name already exist give different name"}, dialogs.Messages)
        End Using
        Assert.Equal("Switching Only", Scalar(Database, "select custexamname from User_Cust_Exam where custexamind=2"))
    End Sub

    <Fact>
    Public Sub ForgotPasswordNeedsTheRegisteredMobileNumber()
        Dim forgot = Show(New frmforgotpass(Jane))
        Using dialogs As New Dialogs()
            ' Five digits fail the 10-digit check, a 10-digit number that is not on record is
            ' refused, and the registered number reveals the password.
            For Each number As String In {"12345", "1234567890", "9876543210"}
                Find(Of TextBox)(forgot, "txtmobilenumber").Text = number
                Find(Of Button)(forgot, "butok").PerformClick()
            Next
            Assert.Equal({"Enter valid mobile number,10 digit number", "Mobile number is not registered", "Your password is secret"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExamConfigurationSavesTheSettingsTheModeScreenShows()
        Dim conf = Show(functoret_firstscreen("examconf"))
        ' The configuration screen starts with the module's two exams and the final exam turned
        ' on.
        Assert.Equal("2", Find(conf, "txtexams").Text)
        Assert.True(Find(Of CheckBox)(conf, "chkfinalexam").Checked)
        Using dialogs As New Dialogs("OK", "OK")
            ' An exam count of 0 is refused; 3 exams without the final exam is saved and stored as
            ' 3#0.
            Find(conf, "txtexams").Text = "0"
            Find(Of Button)(conf, "butsave").PerformClick()
            Find(conf, "txtexams").Text = "3"
            Find(Of CheckBox)(conf, "chkfinalexam").Checked = False
            Find(Of Button)(conf, "butsave").PerformClick()
            Assert.Equal({"Number of exams must be a whole number greater than 0", "Exam configuration saved"}, dialogs.Messages)
        End Using
        Assert.Equal("3#0", Scalar(Database, "select Exams||'#'||FinalExam from AdminConfig"))
        ' Closing returns to the mode screen, which now lists three exams and has Final Exam
        ' disabled.
        Find(Of Button)(conf, "butclose").PerformClick()
        Dim mode = OpenForm(Of frmmode)()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        Assert.Equal({"Exam1", "Exam2", "Exam3"}, Choices(mode).Take(3).Select(Function(r) r.Text))
        Assert.False(Choices(mode).Single(Function(r) r.Text = "Final Exam").Enabled)
    End Sub

End Class
