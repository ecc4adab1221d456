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

    Public Sub New()
        ResetProgramData()
        Database = IO.Path.Combine(MakeModule(Folder, SampleData), "author_db.mdb")
        open_module(Folder)
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Adobe\Acrobat Reader\11.0\InstallPath").SetValue("", "/usr/bin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function QuestIds() As List(Of Integer)
        Return functoret_qids("select QId from QuestIds order by [Index]")
    End Function

    Private Function ModeScreen() As frmmode
        Return Show(CType(functoret_firstscreen(""), frmmode))
    End Function

    Private Function Choices(ByVal mode As frmmode) As List(Of RadioButton)
        Return Find(mode, "panelselexam").Controls.OfType(Of RadioButton).ToList()
    End Function

    ''' <summary>Exam mode, the named choice, then Next; answers whatever the path asks.</summary>
    Private Function StartExam(ByVal choice As String, ParamArray answers() As String) As Dialogs
        Dim mode = ModeScreen()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        Choices(mode).First(Function(r) r.Text = choice).Checked = True
        Dim dialogs As New Dialogs(answers)
        Find(Of Button)(mode, "butnext").PerformClick()
        Return dialogs
    End Function

    Private Function ExamScreen(ByVal choice As String) As frmexam
        StartExam(choice).Dispose()
        Raise(Find(OpenForm(Of frminstructions)(), "lblstartexam"))
        Return OpenForm(Of frmexam)()
    End Function

    Private Sub Choose(ByVal exam As frmexam, ParamArray answers() As String)
        For Each answer As ButtonBase In Find(exam, "panelansoption").Controls.OfType(Of ButtonBase)
            If answers.Contains(answer.Text) Then Raise(answer)
        Next
    End Sub

    <Fact>
    Public Sub ExamDetailsShowsTheModule()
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
        Assert.Equal({"Exam1", "Exam2", "Final Exam", "Bookmarked Questions only", "Incorrect Questions only"}, Choices(mode).Select(Function(r) r.Text))
        Assert.True(Choices(mode).All(Function(r) r.Enabled))
    End Sub

    <Fact>
    Public Sub ExamsEnabledAndFinalExamFlagNarrowTheChoices()
        RunSql(Database, "update AdminConfig set ExamsEnabled='2', FinalExam=0")
        Dim mode = ModeScreen()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
        Assert.Equal({False, True, False}, Choices(mode).Take(3).Select(Function(r) r.Enabled))
    End Sub

    <Fact>
    Public Sub ClearButtonsEmptyTheBookmarkedAndIncorrectListsAfterYes()
        RunSql(Database, "insert into BookMarkExam values (1); insert into incorrectquesexam values (2)")
        Dim mode = ModeScreen()
        Find(Of RadioButton)(mode, "rdoexammode").PerformClick()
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
        RunSql(Database, "insert into Question_status values (1, 3, 'A'), (2, 1, 'NA')")
        Using dialogs = StartExam("Exam2", "Yes")
            Assert.Equal({"Do you want to continue with the previous exam?"}, dialogs.Messages)
        End Using
        Assert.Equal({3, 1}, QuestIds())
    End Sub

    <Fact>
    Public Sub ReadyToBeginOpensTheExamScreenWithTheFirstQuestion()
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
        Choose(exam, "OSPF")
        Assert.Equal(2L, Scalar(Database, "select Answer from AnsSelected where QId=1"))
        Assert.Equal("A", Scalar(Database, "select Status from Question_status where Qid=1"))
        Find(Of Button)(exam, "butnext").PerformClick()
        Choose(exam, "10.0.0.0/8", "192.168.0.0/16")
        Assert.Equal(2L, Scalar(Database, "select count(*) from AnsSelected where QId=2"))
        Raise(Find(exam, "chkbookmarkques"))
        Assert.Equal(2L, Scalar(Database, "select QId from BookMarkExam"))
        Find(Of Button)(exam, "butreset").PerformClick()
        Assert.Equal(0L, Scalar(Database, "select count(*) from AnsSelected where QId=2"))
        Assert.Equal("NA", Scalar(Database, "select Status from Question_status where Qid=2"))
        Assert.Equal(Drawing.Color.Violet, Find(exam, "qusbutpanel").Controls(1).BackColor)
        Assert.Equal(Drawing.Color.Green, Find(exam, "qusbutpanel").Controls(0).BackColor)
    End Sub

    <Fact>
    Public Sub EndExamScoresStoresTheResultAndShowsTheSummary()
        Dim exam = ExamScreen("Exam1")
        Choose(exam, "OSPF")
        Find(Of Button)(exam, "butnext").PerformClick()
        Choose(exam, "10.0.0.0/8", "8.8.8.0/24", "192.168.0.0/16")
        Using New Dialogs("Yes", "Cancel")
            Find(Of Button)(exam, "butexit").PerformClick()
        End Using
        Assert.Equal("default_user#Exam1#1#2#1#50#Pass#Beginner", String.Join("#", Scalar(Database, "select UserName||'#'||ExamNum||'#'||Score||'#'||MaxScore||'#'||PassScore||'#'||Percentage||'#'||Result||'#'||Grade from ExamResults")))
        Assert.Equal("1#Routing#1|", Scalar(Database, "select CatScores from ExamResults"))
        Assert.Equal(2L, Scalar(Database, "select QId from incorrectquesexam"))
        Assert.Equal(0L, Scalar(Database, "select count(*) from Question_status"))
        Assert.NotNull(OpenForm(Of frmcatsubcatscore)())
        Assert.NotNull(OpenForm(Of frmmode)())
    End Sub

    <Fact>
    Public Sub FlashCardsAndNotesShowTheQuestionsExtras()
        Dim exam = ExamScreen("Exam2")
        Using dialogs As New Dialogs("OK", "OK:Layer 2 is data link", "Close")
            Find(Of Button)(exam, "butflashcard").PerformClick()
            Find(Of Button)(exam, "butnotes").PerformClick()
            Find(Of Button)(exam, "butaudflashcard").PerformClick()
            Assert.Equal("Layer 2.", dialogs.Messages(0))
            Assert.EndsWith(Folder & "\switch.mp4", dialogs.Messages(2))
        End Using
        Assert.Equal("Layer 2 is data link", Scalar(Database, "select Notes from QuesNotes where QId=3"))
    End Sub

    <Fact>
    Public Sub TimerPausesAndEndsTheExamAtZero()
        RunSql(Database, "update AdminConfig set MaxTime=0")
        Dim exam = ExamScreen("Exam1")
        Find(Of Button)(exam, "butpausetime").PerformClick()
        Assert.Equal("Start Timer", Find(exam, "butpausetime").Text)
        Find(Of Button)(exam, "butpausetime").PerformClick()
        Using dialogs As New Dialogs("OK", "Cancel")
            Dim deadline = DateTime.Now.AddSeconds(5)
            While Not exam.IsDisposed AndAlso DateTime.Now < deadline
                Application.DoEvents()
            End While
            Assert.Equal("Time is up, the exam ends now", dialogs.Messages(0))
        End Using
        Assert.Equal(1L, Scalar(Database, "select count(*) from ExamResults"))
    End Sub

    <Fact>
    Public Sub LearnSettingsBuildTheChosenSetAndRefuseAnEmptyChoice()
        Dim mode = ModeScreen()
        Find(Of Button)(mode, "butnext").PerformClick()
        Dim settings = OpenForm(Of frmsettings)()
        Using dialogs As New Dialogs()
            Find(Of Button)(settings, "butnext").PerformClick()
            Assert.Equal({"Please select the questions to learn"}, dialogs.Messages)
        End Using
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
        Choose(exam, "RIP")
        Find(Of Button)(exam, "butshowans").PerformClick()
        Assert.Equal("Incorrectly answered", Find(exam, "lblansstatus").Text)
        Assert.Equal(1L, Scalar(Database, "select QId from incorrectquesexam"))
        Choose(exam, "OSPF")
        Find(Of Button)(exam, "butshowans").PerformClick()
        Assert.Equal("Correctly answered", Find(exam, "lblansstatus").Text)
        Using New Dialogs("Yes", "Cancel")
            Find(Of Button)(exam, "butexit").PerformClick()
        End Using
        Assert.NotNull(OpenForm(Of frmsettings)())
    End Sub

End Class
