Imports System.Data.OleDb

Namespace Examtestengine
''' <summary>
''' The exam screen. It shows the questions listed in QuestIds one at a time with their answers from
''' Answers, stores each choice in AnsSelected and each question's state in Question_status, so that an
''' unfinished exam can be resumed. End Exam scores the answers and shows the performance summary.
''' </summary>
Public Class frmexam
    ' Question states, shown as the colours of the question-number buttons (frminstructions' legend).
    Const STNOTVISITED As String = "NV"
    ''' <summary>
    ''' Status codes stored in Question_status.Status and in lststatus; colour_buttons maps them to
    ''' colours.
    ''' </summary>
    Const STNOTANSWERED As String = "NA"
    Const STANSWERED As String = "A"

    ''' <summary>
    ''' Question ids in QuestIds Index order; every other per-question list uses the same position.
    ''' </summary>
    Dim lstqids As New List(Of Integer)
    ''' <summary>
    ''' Holds one status per entry of lstqids, at the same index, and save_status keeps it in step
    ''' with Question_status.
    ''' </summary>
    Dim lststatus As New List(Of String)
    ''' <summary>
    ''' Button i jumps to question i; its Tag holds that index.
    ''' </summary>
    Dim butques() As Button
    ''' <summary>
    ''' Position in lstqids of the question on screen; every handler that saves answers, notes or
    ''' bookmarks reads it.
    ''' </summary>
    Dim intcurques As Integer
    ''' <summary>
    ''' Seconds left in the exam, counted down by tmrexamtime_Tick.
    ''' </summary>
    Dim intsecleft As Integer
    ''' <summary>
    ''' The chosen size is kept here because show_question reapplies it after it rebuilds the answer
    ''' controls.
    ''' </summary>
    Dim sngfontsize As Single = 12

    Private Sub frmexam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A custombanner.png next to the program takes the place of the default banner.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\custombanner.png") Then
            piclogo.Image = Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\custombanner.png"))
        Else
            piclogo.Image = Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\banner.png"))
        End If
        lblexamtitle.Text = gstrExamName
        WebBrowser1.Visible = False
        lblcaption.Visible = True
        lblcaption.AutoSize = True
        ' A maximum height of 0 leaves the height unlimited, so long question text wraps at the
        ' panel width and the label grows downward.
        lblcaption.MaximumSize = New Size(panelques.Width - 20, 0)
        ' Showing the answers is only possible in learn mode.
        butshowans.Enabled = Not gblnExamMode

        lstqids = functoret_qids("SELECT QId FROM QuestIds order by [Index]")
        ' A fresh exam starts with no stored choices, while a resumed one keeps its AnsSelected
        ' rows so the earlier answers reappear.
        Dim blnresumed As Boolean = checkfor_lastattempted()
        If Not blnresumed Then
            Dim cmd As New OleDbCommand("delete from AnsSelected", con)
            cmd.ExecuteNonQuery()
        End If
        ' With no questions the array is empty and the loop below does not run.
        ReDim butques(lstqids.Count - 1)
        For i As Integer = 0 To lstqids.Count - 1
            Dim strstatus As String = STNOTVISITED
            If blnresumed Then
                ' When resuming, the saved status is read back; a question with no row stays "NV".
                Dim cmd As New OleDbCommand("select Status from Question_status where Qid=?", con)
                cmd.Parameters.AddWithValue("@Qid", lstqids(i))
                Dim rdr As OleDbDataReader = cmd.ExecuteReader()
                If rdr.Read() Then strstatus = rdr.Item(0)
                rdr.Close()
            Else
                ' For a fresh exam one row is written per question, numbered from 1 in Qind, so
                ' the exam can later be resumed in the same order.
                Dim cmd As New OleDbCommand("insert into Question_status (Qind,Qid,Status) values (?,?,?)", con)
                cmd.Parameters.AddWithValue("@Qind", i + 1)
                cmd.Parameters.AddWithValue("@Qid", lstqids(i))
                cmd.Parameters.AddWithValue("@Status", strstatus)
                cmd.ExecuteNonQuery()
            End If
            lststatus.Add(strstatus)
            ' The buttons sit three to a row. For example, i = 4 lands in column 1, row 1, at (8 +
            ' 44, 8 + 32) = (52, 40).
            butques(i) = New Button With {.Text = CStr(i + 1), .Tag = i, .Size = New Size(40, 28),
                                          .Location = New Point(8 + (i Mod 3) * 44, 8 + (i \ 3) * 32)}
            AddHandler butques(i).Click, AddressOf butques_Click
            qusbutpanel.Controls.Add(butques(i))
        Next

        ' gintExamTime is in minutes. For example, 90 gives 5400 seconds, which is shown as
        ' 01:30:00.
        intsecleft = gintExamTime * 60
        display_time()
        ' With no questions nothing is shown, and every handler that indexes lstqids would fail.
        If lstqids.Count > 0 Then show_question(0)
    End Sub

    ''' <summary>
    ''' Shows question number intindex: its text, its answers (radio buttons for a single answer, check
    ''' boxes for several) with the stored choice, and its id, serial number and bookmark.
    ''' </summary>
    Private Sub show_question(ByVal intindex As Integer)
        ' This must be set first, because functoret_quesfield looks the question up through
        ' intcurques.
        intcurques = intindex
        Dim intqid As Integer = lstqids(intindex)
        lblcaption.Text = functoret_quesfield("QName")
        Dim blnmultiple As Boolean = functoret_ismultiple(intqid)

        panelansoption.Controls.Clear()
        ' The stored choice for this question, as Answers.Index values.
        Dim selected As List(Of Integer) = functoret_qids("select Answer from AnsSelected where QId=?", intqid)
        Dim cmd As New OleDbCommand("select [Index],Answer from Answers where QId=? order by [Index]", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        Dim introw As Integer = 0
        While rdr.Read()
            Dim answer As ButtonBase
            If blnmultiple Then
                ' Checked is set before the handler is attached, so restoring a stored choice does
                ' not write AnsSelected again.
                answer = New CheckBox With {.Checked = selected.Contains(rdr.Item(0))}
                AddHandler CType(answer, CheckBox).CheckedChanged, AddressOf answer_CheckedChanged
            Else
                answer = New RadioButton With {.Checked = selected.Contains(rdr.Item(0))}
                AddHandler CType(answer, RadioButton).CheckedChanged, AddressOf answer_CheckedChanged
            End If
            answer.Text = rdr.Item(1)
            answer.Tag = rdr.Item(0)
            answer.AutoSize = True
            ' Answers are stacked 30 pixels apart in Index order.
            answer.Location = New Point(10, 10 + introw * 30)
            panelansoption.Controls.Add(answer)
            introw += 1
        End While
        rdr.Close()

        lblqid.Text = CStr(intqid)
        lblqidslno.Text = CStr(intindex + 1) & " of " & CStr(lstqids.Count)
        ' Setting Checked in code raises no Click, so chkbookmarkques_Click does not change
        ' BookMarkExam here.
        chkbookmarkques.Checked = functoret_qids("select QId from BookMarkExam where QId=?", intqid).Count > 0
        ' The learn-mode verdict and legend from the previous question are hidden.
        lblansstatus.Visible = False
        panelincorstatus.Visible = False
        set_fontsize(sngfontsize)
        ' A question that is seen for the first time moves from "NV" to "NA", so white lasts only
        ' until the question is opened.
        If lststatus(intindex) = STNOTVISITED Then save_status(STNOTANSWERED)
        colour_buttons()
        ' Prev and Next are disabled at the two ends; their handlers also check the bounds.
        butprev.Enabled = intindex > 0
        butnext.Enabled = intindex < lstqids.Count - 1
    End Sub

    ''' <summary>
    ''' The answer controls in the order they were added, which is Answers.Index order.
    ''' </summary>
    Private Function functoret_answers() As List(Of ButtonBase)
        Return panelansoption.Controls.OfType(Of ButtonBase).ToList()
    End Function

    ''' <summary>
    ''' Every answer control is either a CheckBox or a RadioButton, so the cast to RadioButton is
    ''' the only other case.
    ''' </summary>
    Private Function functoret_checked(ByVal answer As ButtonBase) As Boolean
        If TypeOf answer Is CheckBox Then Return CType(answer, CheckBox).Checked
        Return CType(answer, RadioButton).Checked
    End Function

    ''' <summary>
    ''' Stores the current question's choice in AnsSelected (QId, Answer = Answers.Index).
    ''' </summary>
    Private Sub answer_CheckedChanged(sender As Object, e As EventArgs)
        ' Each event deletes and rewrites all rows for the question from the boxes as they stand.
        ' When one radio button replaces another, two events fire, and the rows after the last one
        ' match the screen.
        Dim intqid As Integer = lstqids(intcurques)
        Dim cmd As New OleDbCommand("delete from AnsSelected where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        cmd.ExecuteNonQuery()
        For Each answer As ButtonBase In functoret_answers().Where(Function(a) functoret_checked(a))
            cmd = New OleDbCommand("insert into AnsSelected (QId,Answer) values (?,?)", con)
            cmd.Parameters.AddWithValue("@QId", intqid)
            cmd.Parameters.AddWithValue("@Answer", answer.Tag)
            cmd.ExecuteNonQuery()
        Next
        ' Any checked box means "A"; clearing every box moves the question back to "NA", not to
        ' "NV".
        save_status(If(functoret_answers().Any(Function(a) functoret_checked(a)), STANSWERED, STNOTANSWERED))
        colour_buttons()
    End Sub

    Private Sub save_status(ByVal strstatus As String)
        ' The in-memory list and the Question_status row are updated together, so colour_buttons
        ' and a later resume agree.
        lststatus(intcurques) = strstatus
        Dim cmd As New OleDbCommand("update Question_status set Status=? where Qid=?", con)
        cmd.Parameters.AddWithValue("@Status", strstatus)
        cmd.Parameters.AddWithValue("@Qid", lstqids(intcurques))
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' White not visited, red not answered, green answered, violet bookmarked.
    ''' </summary>
    Private Sub colour_buttons()
        ' A bookmark takes precedence over any status, so a bookmarked question stays violet even
        ' after it is answered.
        Dim bookmarks As List(Of Integer) = functoret_qids("select QId from BookMarkExam")
        For i As Integer = 0 To lstqids.Count - 1
            If bookmarks.Contains(lstqids(i)) Then
                butques(i).BackColor = Color.Violet
            ElseIf lststatus(i) = STANSWERED Then
                butques(i).BackColor = Color.Green
            ElseIf lststatus(i) = STNOTANSWERED Then
                butques(i).BackColor = Color.Red
            Else
                butques(i).BackColor = Color.White
            End If
        Next
    End Sub

    Private Sub butques_Click(sender As Object, e As EventArgs)
        show_question(CType(sender, Button).Tag)
    End Sub

    Private Sub butnext_Click(sender As Object, e As EventArgs) Handles butnext.Click
        If intcurques < lstqids.Count - 1 Then show_question(intcurques + 1)
    End Sub

    Private Sub butprev_Click(sender As Object, e As EventArgs) Handles butprev.Click
        If intcurques > 0 Then show_question(intcurques - 1)
    End Sub

    ''' <summary>
    ''' Goes to the first question not answered yet, or to the first question when all are answered.
    ''' </summary>
    Private Sub butreview_Click(sender As Object, e As EventArgs) Handles butreview.Click
        ' Only "NA" counts as unanswered. IndexOf returns -1 when there is none, and Max turns
        ' that into question 0. For example, statuses A, NA, A give 1.
        show_question(Math.Max(0, lststatus.IndexOf(STNOTANSWERED)))
    End Sub

    Private Sub butreset_Click(sender As Object, e As EventArgs) Handles butreset.Click
        For Each answer As ButtonBase In functoret_answers()
            ' Each uncheck raises CheckedChanged, which already rewrites AnsSelected.
            If TypeOf answer Is CheckBox Then CType(answer, CheckBox).Checked = False Else CType(answer, RadioButton).Checked = False
        Next
        ' The handler is called directly so the status is still saved when nothing was checked and
        ' no event fired.
        answer_CheckedChanged(butreset, e)
    End Sub

    Private Sub chkbookmarkques_Click(sender As Object, e As EventArgs) Handles chkbookmarkques.Click
        ' By the time Click runs, the box has already toggled, so Checked is the new state.
        ' Deleting first keeps at most one row per question.
        Dim cmd As New OleDbCommand("delete from BookMarkExam where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", lstqids(intcurques))
        cmd.ExecuteNonQuery()
        If chkbookmarkques.Checked Then
            cmd = New OleDbCommand("insert into BookMarkExam (QId) values (?)", con)
            cmd.Parameters.AddWithValue("@QId", lstqids(intcurques))
            cmd.ExecuteNonQuery()
        End If
        colour_buttons()
    End Sub

    Private Sub tmrexamtime_Tick(sender As Object, e As EventArgs) Handles tmrexamtime.Tick
        ' display_time shows 0 rather than a negative time.
        intsecleft -= 1
        display_time()
        If intsecleft <= 0 Then
            ' The timer is stopped before the message box, because the box keeps processing
            ' messages and further ticks would call end_exam again.
            tmrexamtime.Enabled = False
            MsgBox("Time is up, the exam ends now", MsgBoxStyle.Information, "Exam Time")
            end_exam()
        End If
    End Sub

    Private Sub display_time()
        ' The format shows only the hours component of the TimeSpan; whole days are not shown.
        lbltime.Text = TimeSpan.FromSeconds(Math.Max(intsecleft, 0)).ToString("hh\:mm\:ss")
    End Sub

    Private Sub butpausetime_Click(sender As Object, e As EventArgs) Handles butpausetime.Click
        ' Pausing just stops the countdown; intsecleft keeps its value, so starting again
        ' continues from the same time.
        tmrexamtime.Enabled = Not tmrexamtime.Enabled
        butpausetime.Text = If(tmrexamtime.Enabled, "Pause Timer", "Start Timer")
    End Sub

    Private Sub set_fontsize(ByVal sngsize As Single)
        sngfontsize = sngsize
        lblcaption.Font = New Font(lblcaption.Font.FontFamily, sngsize)
        panelansoption.Font = New Font(panelansoption.Font.FontFamily, sngsize)
    End Sub

    ''' <summary>
    ''' PictureBox1 and butfont12 both fall to the Else branch and set size 12.
    ''' </summary>
    Private Sub butfont_Click(sender As Object, e As EventArgs) Handles butfont10.Click, butfont12.Click, butfont14.Click, PictureBox1.Click
        If sender Is butfont10 Then
            set_fontsize(10)
        ElseIf sender Is butfont14 Then
            set_fontsize(14)
        Else
            set_fontsize(12)
        End If
    End Sub

    Private Function functoret_quesfield(ByVal strfield As String) As String
        ' The column name is joined into the SQL text, so callers pass only fixed names (QName,
        ' Explanation, MediaFile).
        Dim cmd As New OleDbCommand("select " & strfield & " from Questions where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", lstqids(intcurques))
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        ' A Questions row must exist for the current id; the result of Read is not checked before
        ' Item(0) is read.
        rdr.Read()
        ' A null field gives "", which the flash-card handlers treat as "nothing to show".
        Dim strvalue As String = IIf(IsDBNull(rdr.Item(0)), "", rdr.Item(0))
        rdr.Close()
        Return strvalue
    End Function

    Private Sub butflashcard_Click(sender As Object, e As EventArgs) Handles butflashcard.Click
        Dim strexplanation As String = functoret_quesfield("Explanation")
        MsgBox(If(strexplanation = "", "No explanation for this question", strexplanation), MsgBoxStyle.Information, "Flash Card")
    End Sub

    Private Sub butaudflashcard_Click(sender As Object, e As EventArgs) Handles butaudflashcard.Click
        Dim strmedia As String = functoret_quesfield("MediaFile")
        If strmedia = "" Then
            MsgBox("No audio/video explanation for this question", MsgBoxStyle.Information, "Audio/Video Flashcard")
        Else
            Dim frmav As New frmaudiovideo(strmedia)
            frmav.ShowDialog()
        End If
    End Sub

    Private Sub butnotes_Click(sender As Object, e As EventArgs) Handles butnotes.Click
        Dim intqid As Integer = lstqids(intcurques)
        Dim cmd As New OleDbCommand("select Notes from QuesNotes where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        ' No saved note means the box opens empty.
        Dim strnotes As String = If(rdr.Read(), CStr(rdr.Item(0)), "")
        rdr.Close()
        strnotes = InputBox("Notes for question " & intqid, "Notes", strnotes)
        ' InputBox gives "" on Cancel, which keeps the note as it was.
        If strnotes = "" Then Exit Sub
        ' The old note is deleted and a new one inserted, so the same code works whether or not a
        ' note exists.
        cmd = New OleDbCommand("delete from QuesNotes where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("insert into QuesNotes (QId,Notes) values (?,?)", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        cmd.Parameters.AddWithValue("@Notes", strnotes)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub picfullscreen_Click(sender As Object, e As EventArgs) Handles picfullscreen.Click
        ' Leaving full screen restores the border but leaves the window maximized.
        If FormBorderStyle = FormBorderStyle.None Then
            FormBorderStyle = FormBorderStyle.Sizable
        Else
            FormBorderStyle = FormBorderStyle.None
            WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub pictogglecolor_Click(sender As Object, e As EventArgs) Handles pictogglecolor.Click
        ' The current panel colour decides the new one, so each click swaps between black-on-white
        ' and white-on-black.
        Dim clrback As Color = If(panelques.BackColor = Color.Black, SystemColors.Window, Color.Black)
        For Each panel As Panel In {panelques, panelansoption}
            panel.BackColor = clrback
            panel.ForeColor = If(clrback = Color.Black, Color.White, SystemColors.ControlText)
        Next
    End Sub

    ''' <summary>
    ''' Learn mode: marks the correct answers and says whether the stored choice is right; a wrong one
    ''' goes into incorrectquesexam.
    ''' </summary>
    Private Sub butshowans_Click(sender As Object, e As EventArgs) Handles butshowans.Click
        Dim intqid As Integer = lstqids(intcurques)
        ' CorrectAns is a yes/no column; these are the Index values of the correct answers.
        Dim correct As List(Of Integer) = functoret_qids("select [Index] from Answers where QId=? and CorrectAns=yes order by [Index]", intqid)
        For Each answer As ButtonBase In functoret_answers()
            ' Every answer is coloured, green for correct and light red for the others, whether or
            ' not it was chosen.
            answer.BackColor = If(correct.Contains(answer.Tag), Color.LightGreen, Color.FromArgb(255, 106, 106))
        Next
        txtgreencor.BackColor = Color.LightGreen
        txtredincor.BackColor = Color.FromArgb(255, 106, 106)
        panelincorstatus.Visible = True
        ' The verdict uses the same rules that end_exam scores with.
        Dim blncorrect As Boolean = functoret_iscorrect(intqid)
        lblansstatus.Text = If(blncorrect, "Correctly answered", "Incorrectly answered")
        lblansstatus.Visible = True
        ' A wrong or empty answer is recorded, so even an unanswered question can go into
        ' incorrectquesexam.
        If Not blncorrect Then add_incorrect(intqid)
    End Sub

    ''' <summary>
    ''' The rules frmcatsubcatscore scores by: a single answer is right when it is the first correct one,
    ''' a multiple answer when it is exactly the set of correct ones.
    ''' </summary>
    Private Function functoret_iscorrect(ByVal intqid As Integer) As Boolean
        Dim correct As List(Of Integer) = functoret_qids("select [Index] from Answers where QId=? and CorrectAns=yes order by [Index]", intqid)
        Dim selected As List(Of Integer) = functoret_qids("select Answer from AnsSelected where QId=?", intqid)
        ' An unanswered question, or one with no correct answer marked, is always wrong.
        If selected.Count = 0 OrElse correct.Count = 0 Then Return False
        ' For several answers, the chosen set must equal the correct set. For example, correct {1,
        ' 3}: choosing {3, 1} is right, while {1} or {1, 3, 4} are wrong.
        If functoret_ismultiple(intqid) Then Return selected.Count = correct.Count AndAlso correct.All(Function(c) selected.Contains(c))
        ' For a single answer only the first correct Index is compared. For example, correct {2,
        ' 4} with choice 4 is wrong.
        Return selected(0) = correct(0)
    End Function

    ''' <summary>
    ''' A multiple-answer question: QType M, or an HT/PDF question whose Subqtype is M.
    ''' </summary>
    Private Function functoret_ismultiple(ByVal intqid As Integer) As Boolean
        Dim cmd As New OleDbCommand("select QType,Subqtype from Questions where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        rdr.Read()
        ' QType "M" is multiple and "S" is single whatever Subqtype says. Any other type goes by
        ' Subqtype; for example, "HT" with Subqtype "M" gives check boxes.
        Dim blnmultiple As Boolean = rdr.Item(0) = "M" OrElse (rdr.Item(0) <> "S" AndAlso rdr.Item(1) = "M")
        rdr.Close()
        Return blnmultiple
    End Function

    Private Sub add_incorrect(ByVal intqid As Integer)
        ' Deleting first keeps one row per question however often it is marked wrong.
        Dim cmd As New OleDbCommand("delete from incorrectquesexam where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("insert into incorrectquesexam (QId) values (?)", con)
        cmd.Parameters.AddWithValue("@QId", intqid)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub butexit_Click(sender As Object, e As EventArgs) Handles butexit.Click
        If MsgBox("Do you want to end the exam?", MsgBoxStyle.YesNo, "End Exam") = MsgBoxResult.Yes Then end_exam()
    End Sub

    ''' <summary>
    ''' Scores the exam, keeps the wrongly answered questions and the result, empties Question_status and
    ''' shows the performance summary over the screen the exam was started from.
    ''' </summary>
    Private Sub end_exam()
        ' Stopped first so a tick cannot start a second end_exam while scoring runs.
        tmrexamtime.Enabled = False
        Dim intscore, intmaxscore As Integer
        Dim catscores As New SortedDictionary(Of Integer, Integer)
        For Each intqid As Integer In lstqids
            Dim cmd As New OleDbCommand("select Grade,CatInd from Questions where QId=?", con)
            cmd.Parameters.AddWithValue("@QId", intqid)
            Dim rdr As OleDbDataReader = cmd.ExecuteReader()
            rdr.Read()
            Dim intgrade As Integer = rdr.Item(0)
            Dim intcatind As Integer = rdr.Item(1)
            rdr.Close()
            ' Every question adds its Grade to the maximum, answered or not.
            intmaxscore += intgrade
            ' Each category gets an entry, even with a score of 0, so every category in the exam
            ' appears in the breakdown.
            If Not catscores.ContainsKey(intcatind) Then catscores(intcatind) = 0
            If functoret_iscorrect(intqid) Then
                intscore += intgrade
                catscores(intcatind) += intgrade
            ElseIf functoret_qids("select Answer from AnsSelected where QId=?", intqid).Count > 0 Then
                add_incorrect(intqid)
            End If
        Next

        Dim cmdconf As New OleDbCommand("SELECT ExamName,PassPercentage,BeginScore,IntScore,ExpScore FROM AdminConfig where [Index] = 1 ", con)
        Dim rdrconf As OleDbDataReader = cmdconf.ExecuteReader()
        rdrconf.Read()
        Dim intpassper As Integer = rdrconf.Item(1)
        ' Integer division truncates. For example, a score of 7 out of 9 gives 700 \ 9 = 77, and a
        ' maximum of 0 gives 0 instead of dividing by zero.
        Dim intper As Integer = If(intmaxscore = 0, 0, intscore * 100 \ intmaxscore)
        Dim strgrade As String = "Below Beginner"
        ' The thresholds are checked from highest down. For example, with BeginScore 40, IntScore
        ' 60 and ExpScore 80, a result of 77 is "Intermediate".
        If intper >= rdrconf.Item(4) Then
            strgrade = "Expert"
        ElseIf intper >= rdrconf.Item(3) Then
            strgrade = "Intermediate"
        ElseIf intper >= rdrconf.Item(2) Then
            strgrade = "Beginner"
        End If
        rdrconf.Close()
        ' Pass or fail compares the percentage, not the score.
        Dim strresult As String = If(intper >= intpassper, "Pass", "Fail")
        Dim strcatscores As String = ""
        Dim intsno As Integer = 0
        For Each catscore As KeyValuePair(Of Integer, Integer) In catscores
            intsno += 1
            Dim cmdcat As New OleDbCommand("select CatName from Categories where [Index]=?", con)
            cmdcat.Parameters.AddWithValue("@Index", catscore.Key)
            Dim rdrcat As OleDbDataReader = cmdcat.ExecuteReader()
            ' Each category is written as "serial#name#score|", ordered by CatInd because the
            ' dictionary is sorted, for example "1#Networking#12|2#Security#8|". A missing
            ' category gives an empty name.
            strcatscores &= intsno & "#" & If(rdrcat.Read(), rdrcat.Item(0), "") & "#" & catscore.Value & "|"
            rdrcat.Close()
        Next

        ' An empty user name is stored as "default_user".
        Dim struser As String = If(gstrsuser = "", "default_user", gstrsuser)
        ' For example, a maximum of 50 with a 70 percent pass mark gives 50 * 70 \ 100 = 35.
        Dim intpassscore As Integer = intmaxscore * intpassper \ 100
        Dim cmdres As New OleDbCommand("insert into ExamResults (UserName,ExamDate,ExamTime,ExamNum,Grade,Score,MaxScore,PassScore,Percentage,Result,PassPercentage,CatScores,Synced) values (?,?,?,?,?,?,?,?,?,?,?,?,?)", con)
        ' OleDb parameters are matched by position, so this array must follow the column list of
        ' the insert exactly.
        For Each value As Object In {struser, gstrExamDate, gstrExamTime, gstrexamcode, strgrade, intscore, intmaxscore, intpassscore, intper, strresult, intpassper, strcatscores, False}
            cmdres.Parameters.AddWithValue("?", value)
        Next
        cmdres.ExecuteNonQuery()
        ' Emptying Question_status ends the saved progress that a later start could resume from.
        Dim cmddel As New OleDbCommand("delete * from Question_status", con)
        cmddel.ExecuteNonQuery()

        show_previous_screen()
        Dim frmcatscore As New frmcatsubcatscore
        frmcatscore.Show()
        ' The result just inserted is expected to have the highest ResultId.
        show_scorereport(functoret_qids("select max(ResultId) from ExamResults")(0))
        Dispose()
    End Sub

    Private Sub show_previous_screen()
        ' The exam mode flag decides whether the mode screen or the learn-mode settings screen
        ' comes back.
        If gblnExamMode Then
            Dim frmmode1 As New frmmode
            frmmode1.Show()
        Else
            Dim frmlearn As New frmsettings
            frmlearn.Show()
        End If
    End Sub

    ''' <summary>
    ''' Closing the window leaves the exam unfinished: its state stays in Question_status, and the mode
    ''' screen offers to continue it.
    ''' </summary>
    Private Sub frmexam_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes that do not come from the user, such as from Application.Exit, do not open
        ' another screen.
        If e.CloseReason = CloseReason.UserClosing Then show_previous_screen()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.examvendor.example/products/cbt-exam-engine-with-author-help/exam-engine-screen.htm")
    End Sub
End Class
End Namespace
