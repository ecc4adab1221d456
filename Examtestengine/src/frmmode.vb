' Lets the user choose learn mode or exam mode and, in exam mode, which test to sit, then hands
' over to the next form. On load it reads AdminConfig through the shared connection `con` and
' builds a radio button for each numbered exam, plus Final, Bookmarked and Incorrect options with
' Clear buttons, inside panelselexam. The AdminConfig flags then decide which of these are
' enabled. The Next path copies exam settings into global variables and opens frmsettings for
' learn mode. For exam mode it rebuilds the QuestIds and AnsIds tables and opens frminstructions,
' and in both cases this form is disposed. createradiobut_forexams must run before any method that
' touches rdoexam or the other created controls.
Imports System.IO
Imports System.Data.OleDb

Namespace Examtestengine
Public Class frmmode
    ''' <summary>
    ''' Number of numbered exams, read from AdminConfig.Exams. It sets the size of rdoexam and the
    ''' upper bound of every loop over it.
    ''' </summary>
    Dim noofexams As Integer
    ''' <summary>
    ''' Created at run time: index X holds the button labelled "Exam" X+1. It is ReDim'd to
    ''' noofexams, so the last slot stays empty and loops stop at noofexams - 1.
    ''' </summary>
    Dim rdoexam() As RadioButton
    Dim rdofinalexam As RadioButton
    Dim rdobookmarkexam As RadioButton
    Dim rdoincorquesexam As RadioButton
    Dim butclearbookmark As Button
    Dim butclearincorrect As Button
    ''' <summary>
    ''' Set on load from functoret_exammode: "st" when the stored exam name contains "#", otherwise
    ''' "mt".
    ''' </summary>
    Dim strtmpexmode As String = ""
    ''' <summary>
    ''' AdminConfig geolocation flag. When True, starting an exam first calls procto_getuserloc and
    ''' then waits ten seconds.
    ''' </summary>
    Dim blngeoloc As Boolean

    Private Sub frmmode_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Only a user close ends the whole program. Application.Exit closes forms with the reason
    ''' ApplicationExitCall, so this branch does not run again.
    ''' </summary>
    Private Sub frmmode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            close_video()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Posts the product id and this machine's DNS host name as a form-urlencoded body to a fixed
    ''' HTTPS endpoint, then reads and discards the reply. It runs only when a network interface
    ''' reports as available, and any exception is swallowed so the caller's exit still goes ahead.
    ''' </summary>
    Private Sub proctosave_usercount()
        Dim req As Net.HttpWebRequest
        Dim requri As Uri
        Dim datastream As IO.Stream = Nothing

        Try
            If Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
                ' Lets the HTTPS handshake use any of the listed protocol versions.
                Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Ssl3 Or Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12
                requri = New Uri("https://registration.example/myphp.php")
                req = Net.WebRequest.Create(requri)
                Dim hostname As String
                Dim hostentry As Net.IPHostEntry
                hostname = System.Net.Dns.GetHostName              'this item gives hosting name
                ' hname comes from the resolved DNS entry, so it can be the fully qualified name
                ' rather than the short machine name.
                hostentry = System.Net.Dns.GetHostEntry(hostname)
                Dim hname As String
                hname = hostentry.HostName
                Dim senddata As String = "productidvalue=" + StrPid + "&hname=" + hname
                Dim values As Byte() = System.Text.Encoding.UTF8.GetBytes(senddata)
                req.Method = "POST"
                req.ContentType = "application/x-www-form-urlencoded"
                datastream = req.GetRequestStream()
                datastream.Write(values, 0, values.Length)
                ' The body is written and its stream closed before GetResponse, which sends the
                ' request and waits for the reply.
                datastream.Close()
                Dim response_ As Net.WebResponse = req.GetResponse()
                datastream = response_.GetResponseStream()
                Dim reader As New IO.StreamReader(datastream)
                Dim respstr As String = reader.ReadToEnd()
                reader.Close()
                datastream.Close()
                response_.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Order on load: banner, update_qussno, then fetch_admindet, which reads the mode flags and
    ''' builds the exam controls. Next the exam-mode flag is cleared in memory and in user_font, the
    ''' title is set, and the exam panel is hidden until exam mode is clicked.
    ''' </summary>
    Private Sub frmmode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        procto_addlogo()
        update_qussno()
        fetch_admindet()
        ' gblnExamMode and user_font.exammode are kept in step: both are cleared here and both are
        ' set together in procto_loadnextform.
        gblnExamMode = False
        update_exammodefalse()
        fetchexamname()
        panelselexam.Visible = False
        ' Learn mode is the default where it is enabled; otherwise the mode fetch_admindet checked stays.
        rdolearnmode.Checked = rdolearnmode.Enabled 'set default cond
        strtmpexmode = functoret_exammode()
    End Sub

    ''' <summary>
    ''' Uses the first AdminConfig row. An ExamName such as "X#Networking" becomes the group title
    ''' "Networking Practice Tests" through procto_extractexname.
    ''' </summary>
    Private Sub fetchexamname()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim StrExamName As String = ""
        cmd = New OleDbCommand("SELECT ExamName,ExamNum FROM AdminConfig ", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            StrExamName = rdr.Item(0)
            StrExamName = procto_extractexname(StrExamName)   'extract exname from string
            grpmode.Text = StrExamName + " Practice Tests"
        End If
        rdr.Close()
    End Sub

    ''' <summary>
    ''' Reads AdminConfig row Index 1. A LearnMode or ExamMode value of 0 disables that option and
    ''' checks the other. If both are 0, both are disabled and the later assignment leaves learn
    ''' mode checked. noofexams must be read before createradiobut_forexams builds the controls. A
    ''' row with Index 1 must exist, otherwise reading Item fails.
    ''' </summary>
    Private Sub fetch_admindet()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim i As Integer
        cmd = New OleDbCommand("SELECT Etype,LearnMode,ExamMode,Exams,geolocation FROM AdminConfig where [Index] = 1 ", con)
        rdr = cmd.ExecuteReader()
        rdr.Read()
        If rdr.Item(1) = 0 Then
            rdolearnmode.Enabled = False
            rdoexammode.Checked = True
        End If
        If rdr.Item(2) = 0 Then
            rdoexammode.Enabled = False
            rdolearnmode.Checked = True
        End If
        noofexams = rdr.Item(3)
        ' Read by column name, while the other columns are read by position in the SELECT list.
        blngeoloc = rdr.Item("geolocation")
        rdr.Close()

        'create radiobut for no of exams
        createradiobut_forexams()

        ' With exam mode unavailable, the numbered and Final exam buttons are greyed out as well.
        If rdoexammode.Enabled = False Then
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = False
            Next
            rdofinalexam.Enabled = False
        End If

        ' When gblnmuser is True the controls keep the state set above. Otherwise everything in
        ' the exam panel is disabled, as in learn mode.
        If gblnmuser = True Then

        Else
            enadisa_examsinlearnmode()
        End If


    End Sub

    ''' <summary>
    ''' Disables every created control in the exam panel and hides the panel. It runs on load and
    ''' whenever learn mode is clicked, and enablerdobut_inexammode turns the controls back on.
    ''' </summary>
    Private Sub enadisa_examsinlearnmode()
        Dim i As Integer
        For i = 0 To noofexams - 1
            rdoexam(i).Enabled = False
        Next
        rdofinalexam.Enabled = False
        rdobookmarkexam.Enabled = False
        rdoincorquesexam.Enabled = False
        butclearbookmark.Enabled = False
        butclearincorrect.Enabled = False
        panelselexam.Visible = False
    End Sub

    ''' <summary>
    ''' Lays the exam buttons out three per row below lblselexam. Row 1 starts at lblselexam.Left +
    ''' 20. Each later button in a row starts at the previous button's right edge plus 75 px, or
    ''' plus 67 px once X &gt; 9. Example: X = 3 starts a new row at rdoexam(0).Top + Height + 10. X
    ''' = 4 (4 Mod 3 = 1) sits on that row, to the right of rdoexam(3).
    ''' </summary>
    Private Sub createradiobut_forexams()
        Dim X As Integer
        Dim xpos As Single
        Dim ypos As Single
        xpos = lblselexam.Left + 20
        ypos = lblselexam.Top + lblselexam.Height + 10
        ' Indexes run 0 to noofexams. createrdobut_forfinalexam reads rdoexam(0) and
        ' rdoexam(noofexams - 1), so at least one exam is required.
        ReDim rdoexam(noofexams)
        For X = 0 To noofexams - 1
            rdoexam(X) = New RadioButton
            If X = 0 Then
                rdoexam(X).Left = xpos
                rdoexam(X).Top = ypos
            Else
                If X Mod 3 = 0 Then 'if x is a multiple of 3
                    ypos = rdoexam(X - 3).Top + rdoexam(X - 3).Height + 10
                    rdoexam(X).Left = xpos
                    rdoexam(X).Top = ypos
                Else
                    If X > 9 Then
                        rdoexam(X).Left = rdoexam(X - 1).Left + rdoexam(X - 1).Width + 67
                    Else
                        rdoexam(X).Left = rdoexam(X - 1).Left + rdoexam(X - 1).Width + 75
                    End If
                    rdoexam(X).Top = ypos
                End If
            End If

            rdoexam(X).AutoSize = True

            rdoexam(X).BackColor = Color.GhostWhite
            rdoexam(X).ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            rdoexam(X).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            rdoexam(X).Text = "Exam" + CStr(X + 1)
            ' Control names are zero-based ("rdoexam0"), while the visible labels are one-based
            ' ("Exam1").
            rdoexam(X).Name = "rdoexam" + CStr(X)
            panelselexam.Controls.Add(rdoexam(X))
        Next
        ' The order of these calls matters. Each control is placed from the one created before it:
        ' Final below the last exam, Bookmarked below Final, Incorrect below Bookmarked, and each
        ' Clear button beside its radio button.
        createrdobut_forfinalexam()
        createrdobut_forbookmarkexam()
        createrdobut_forincorrectques()
        create_buttonforbookmarkedquestions()
        create_buttonforincorrectquestions()
        For X = 0 To noofexams
            If X = noofexams Then
                Continue For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks exam mode and then runs the same path as the Next button.
    ''' </summary>
    Private Sub mnuexam_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdoexammode.Checked = True
        butnext_Click(butnext, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Only selects exam mode and Final Exam; nothing starts until Next is pressed.
    ''' </summary>
    Private Sub mnufinalexam_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdoexammode.Checked = True
        rdofinalexam.Checked = True
    End Sub

    ''' <summary>
    ''' Placed 10 px below the last numbered exam, which is on the bottom row, and aligned with the
    ''' first column.
    ''' </summary>
    Private Sub createrdobut_forfinalexam()
        rdofinalexam = New RadioButton
        rdofinalexam.Size = New System.Drawing.Size(26, 17)
        rdofinalexam.Top = rdoexam(noofexams - 1).Top + rdoexam(noofexams - 1).Height + 10
        rdofinalexam.Left = rdoexam(0).Left
        rdofinalexam.AutoSize = True
        rdofinalexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdofinalexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdofinalexam.Name = "rdofinalexam"
        rdofinalexam.Text = "Final Exam"
        panelselexam.Controls.Add(rdofinalexam)
    End Sub

    Private Sub createrdobut_forbookmarkexam()
        rdobookmarkexam = New RadioButton
        rdobookmarkexam.Size = New System.Drawing.Size(26, 17)
        rdobookmarkexam.Top = rdofinalexam.Top + rdofinalexam.Height + 10
        rdobookmarkexam.Left = rdofinalexam.Left
        rdobookmarkexam.AutoSize = True
        rdobookmarkexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdobookmarkexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdobookmarkexam.Name = "rdobookmarkexam"
        rdobookmarkexam.Text = "Bookmarked Questions only"
        panelselexam.Controls.Add(rdobookmarkexam)
    End Sub

    ''' <summary>
    ''' Aligned to the Final button's left edge, 10 px below Bookmarked.
    ''' </summary>
    Private Sub createrdobut_forincorrectques()
        rdoincorquesexam = New RadioButton
        rdoincorquesexam.Size = New System.Drawing.Size(26, 17)
        rdoincorquesexam.Top = rdobookmarkexam.Top + rdobookmarkexam.Height + 10
        rdoincorquesexam.Left = rdofinalexam.Left
        rdoincorquesexam.AutoSize = True
        rdoincorquesexam.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        rdoincorquesexam.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdoincorquesexam.Name = "rdoincorrectexam"
        rdoincorquesexam.Text = "Incorrect Questions only"
        panelselexam.Controls.Add(rdoincorquesexam)
    End Sub

    Private Sub createrdobut_forcustques()
    End Sub

    ''' <summary>
    ''' Placed 5 px to the right of the Bookmarked option and created disabled. It is hooked to
    ''' MouseDown, so the handler runs when any mouse button is pressed, and keyboard activation
    ''' does not raise it.
    ''' </summary>
    Private Sub create_buttonforbookmarkedquestions()
        butclearbookmark = New Button
        butclearbookmark.Name = "butclearbookmark"
        butclearbookmark.Visible = True
        butclearbookmark.Enabled = False
        butclearbookmark.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        butclearbookmark.Size = New System.Drawing.Size(40, 27)
        butclearbookmark.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearbookmark.AutoSize = True
        butclearbookmark.Left = rdobookmarkexam.Left + rdobookmarkexam.Width + 5
        butclearbookmark.Top = rdobookmarkexam.Top
        butclearbookmark.Text = "Clear"
        ToolTip1.SetToolTip(butclearbookmark, "Clears all Bookmarked questions")
        panelselexam.Controls.Add(butclearbookmark)
        AddHandler butclearbookmark.MouseDown, AddressOf butclearbookmark_click
    End Sub

    ''' <summary>
    ''' Same pattern as the bookmark Clear button, but 30 px to the right of the Incorrect option.
    ''' </summary>
    Private Sub create_buttonforincorrectquestions()
        butclearincorrect = New Button
        butclearincorrect.Name = "butclearincorques"
        butclearincorrect.Visible = True
        butclearincorrect.Enabled = False
        butclearincorrect.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        butclearincorrect.Size = New System.Drawing.Size(40, 27)
        butclearincorrect.BackColor = Color.FromKnownColor(KnownColor.Control)
        butclearincorrect.AutoSize = True
        butclearincorrect.Left = rdoincorquesexam.Left + rdoincorquesexam.Width + 30
        butclearincorrect.Top = rdoincorquesexam.Top
        butclearincorrect.Text = "Clear"
        ToolTip1.SetToolTip(butclearincorrect, "Clears all Incorrect questions")
        panelselexam.Controls.Add(butclearincorrect)
        AddHandler butclearincorrect.MouseDown, AddressOf butclearincorrect_click
    End Sub

    Private Sub createaddbut_forcustques()
    End Sub

    Private Sub createdelbut_forcustques()
    End Sub

    Private Sub createlabel_forcustques()
    End Sub

    Private Sub createcombobox_forcustques()
    End Sub

    Private Sub cmbcustexam_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmbcustexam_KeyPress(sender As Object, e As KeyPressEventArgs)
        'disable keypresses on the combo box
        e.Handled = True
    End Sub

    Private Sub butaddcustques_click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the custom exam editor as a modal dialog.
    ''' </summary>
    Private Sub butclearcustques_click(sender As Object, e As EventArgs)
        Dim edicustex As New frmeditcustomizeexam
        edicustex.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a Yes, deletes every row of BookMarkExam and disables the button, since no bookmarks
    ''' remain.
    ''' </summary>
    Private Sub butclearbookmark_click(sender As Object, e As EventArgs)
        If MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim cmd As New OleDbCommand("delete * from BookMarkExam", con)
        cmd.ExecuteNonQuery()
        butclearbookmark.Enabled = False
    End Sub

    ''' <summary>
    ''' After a Yes, deletes every row of incorrectquesexam and disables the button.
    ''' </summary>
    Private Sub butclearincorrect_click(sender As Object, e As EventArgs)
        Dim cmdstr As String
        If MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        'delete the saved data
        Dim cmd As OleDbCommand
        cmdstr = "delete * from incorrectquesexam"
        cmd = New OleDbCommand(cmdstr, con)
        cmd.ExecuteNonQuery()
        butclearincorrect.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the exam panel. Unless gblnmuser is set, it enables every option, then lets
    ''' procto_enabledisable_exammode_options re-apply the admin flags. Each Clear button ends up
    ''' enabled only when its option is allowed and its table has rows.
    ''' </summary>
    Private Sub enablerdobut_inexammode()
        'check for the saved questions and incorrect questions

        Dim noofquestions As Integer = fetch_bookmarkedques()
        Dim incorrects As Integer = fetch_incorrectques()
        Dim custques As Integer = fetch_customiseexams()
        panelselexam.Visible = True
        Dim i As Integer
        If gblnmuser = True Then

        Else
            For i = 0 To noofexams - 1
                rdoexam(i).Enabled = True
            Next
            ' Radio buttons in the same panel are mutually exclusive, so checking Exam1 clears any
            ' other option, and exam mode always opens with Exam1 selected.
            If rdoexam(0).Checked = False Then
                rdoexam(0).Checked = True
            End If
            rdofinalexam.Enabled = True

            rdobookmarkexam.Enabled = True
            rdoincorquesexam.Enabled = True
            ' Runs after the blanket enabling so the admin flags override it. It also enables the
            ' Clear buttons whenever their option is allowed, and the checks below narrow that by
            ' row count.
            procto_enabledisable_exammode_options()

            ' Example: bookmarks allowed but BookMarkExam empty leaves the Clear button disabled
            ' while the option stays enabled.
            If noofquestions = 0 Then
                butclearbookmark.Enabled = False
            Else
                If rdobookmarkexam.Enabled = True Then
                    butclearbookmark.Enabled = True
                Else
                    butclearbookmark.Enabled = False
                End If

            End If

            If incorrects = 0 Then
                butclearincorrect.Enabled = False
            Else
                If rdoincorquesexam.Enabled = True Then
                    butclearincorrect.Enabled = True
                Else
                    butclearincorrect.Enabled = False
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Reads the first AdminConfig row. On an empty table the flags stay False and strexams stays
    ''' "", so Final, Bookmarked, Incorrect and every numbered exam end up disabled.
    ''' </summary>
    Private Sub procto_enabledisable_exammode_options()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim blnfinalexam As Boolean
        Dim blnbookmark As Boolean
        Dim blnincor As Boolean
        Dim blncust As Boolean
        Dim strexams As String = ""
        cmd = New OleDbCommand("select FinalExam,BookmarkedQues,IncorrectQues,CustomiseExam,ExamsEnabled from AdminConfig", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            blnfinalexam = rdr.Item(0)
            blnbookmark = rdr.Item(1)
            blnincor = rdr.Item(2)
            blncust = rdr.Item(3)
            strexams = rdr.Item(4)
        End If
        rdr.Close()

        If blnfinalexam = True Then
            rdofinalexam.Enabled = True
        Else
            rdofinalexam.Enabled = False
        End If

        If blnbookmark = True Then
            rdobookmarkexam.Enabled = True
            butclearbookmark.Enabled = True
        Else
            rdobookmarkexam.Enabled = False
            butclearbookmark.Enabled = False
        End If

        If blnincor = True Then
            rdoincorquesexam.Enabled = True
            butclearincorrect.Enabled = True
        Else
            rdoincorquesexam.Enabled = False
            butclearincorrect.Enabled = False
        End If

        ' ExamsEnabled lists which exam numbers may be taken.
        procto_endis_numexams(strexams)

    End Sub

    ''' <summary>
    ''' Button i is enabled exactly when exam number i+1 appears in strexams. Example: "1#3" with
    ''' four exams enables Exam1 and Exam3 and disables Exam2 and Exam4.
    ''' </summary>
    Private Sub procto_endis_numexams(ByVal strexams As String)
        Dim intexnum As Integer
        Dim i As Integer
        intexnum = 0
        For i = 0 To noofexams - 1
            intexnum = i + 1
            If check_exams_exists(strexams, intexnum) = True Then
                rdoexam(i).Enabled = True
            Else
                If check_exams_exists(strexams, intexnum) = False Then
                    rdoexam(i).Enabled = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' strexams is a "#"-separated list of exam numbers. With two or more entries, each is compared
    ''' numerically with intexnum, so an entry that is not a number raises a conversion error. A
    ''' single entry of "" or "UA" matches nothing. Any other single entry must parse with CInt,
    ''' e.g. "2" matches only exam 2.
    ''' </summary>
    Private Function check_exams_exists(ByVal strexams As String, ByVal intexnum As Integer) As Boolean
        Dim intstrex As Integer = 0
        Dim arrexams() As String = Split(strexams, "#")
        check_exams_exists = False

        If UBound(arrexams) > 0 Then
            For i = 0 To UBound(arrexams)
                If arrexams(i) = intexnum Then
                    check_exams_exists = True
                    Exit Function
                End If
            Next
        Else
            If strexams <> "" And strexams <> "UA" Then
                intstrex = CInt(strexams)
                If intstrex = intexnum Then
                    check_exams_exists = True
                Else

                End If
            Else

            End If

        End If
    End Function

    Private Sub fill_customexam_combo() 'get the custom exams already set

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        rdr.Close()

    End Sub

    ''' <summary>
    ''' Choosing learn mode hides the exam panel and disables its options.
    ''' </summary>
    Private Sub rdolearnmode_Click(sender As Object, e As EventArgs) Handles rdolearnmode.Click
        'learn mode
        If rdolearnmode.Checked = True Then
            enadisa_examsinlearnmode()
        End If
    End Sub

    ''' <summary>
    ''' Proceeds only when gblncandres, gblnResOpen and gblncandres1 are all False; otherwise the
    ''' click does nothing.
    ''' </summary>
    Private Sub butnext_Click(sender As Object, e As EventArgs) Handles butnext.Click
        If gblncandres = False And gblnResOpen = False And gblncandres1 = False Then
            procto_loadnextform()
        End If
    End Sub

    ''' <summary>
    ''' Updates every row of user_font, since there is no WHERE clause.
    ''' </summary>
    Private Sub update_exammodefalse()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("update user_font set exammode=false", con)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub update_exammodetrue()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("update user_font set exammode=true", con)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies the first AdminConfig row into globals: title, question count (also used as the
    ''' maximum score), time limit and exam code. Learn mode shows frmsettings. Exam mode optionally
    ''' fetches the location, sets the exammode flag and calls proctosetexamcond. With neither mode
    ''' checked it shows a message and returns before the date and time are stamped.
    ''' </summary>
    Private Sub procto_loadnextform()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim StrExamName As String = ""
        cmd = New OleDbCommand("SELECT ExamName,NofQues,MaxTime,ExamNum FROM AdminConfig ", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            StrExamName = rdr.Item(0)
            gstrExamName = procto_extractexname(StrExamName)    'extract exname from string
            gstrExamName += " Practice Tests"
            gintExTotQues = rdr.Item(1)
            gintDerMaxScore = gintExTotQues
            gintExamTime = rdr.Item(2)
            gstrexamcode = rdr.Item(3)
        End If
        rdr.Close()
        If rdolearnmode.Checked = True Then
            Dim frmshowsett As New frmsettings
            frmshowsett.Show()

            Dispose(False)
        Else
            If rdoexammode.Checked = True Then
                Me.Cursor = Cursors.WaitCursor
                gblnExamMode = True
                ' While procto_getuserloc's result is awaited, the UI thread sleeps ten seconds
                ' under a wait cursor and the form does not respond.
                If blngeoloc = True Then
                    procto_getuserloc()
                    System.Threading.Thread.Sleep(10000)
                End If
                update_exammodetrue()
                proctosetexamcond()
            Else
                MsgBox("Please select a option", MsgBoxStyle.Information, "Option")
                Exit Sub
            End If
        End If
        ' "hh" is a 12-hour clock without an AM/PM marker, so 13:05:00 is stored as "01:05:00".
        gstrExamDate = DateTime.Now.ToString("d MMM yyyy")
        gstrExamTime = DateTime.Now.ToString("hh:mm:ss")
    End Sub

    ''' <summary>
    ''' Counts the questions, empties QuestIds and AnsIds, and finds the chosen numbered exam. It
    ''' offers to resume a previous attempt; otherwise it clears Question_status. It then fills the
    ''' questions for Final, Bookmarked, Incorrect or a numbered exam. Every failure path clears
    ''' exam mode in memory and in user_font, restores the cursor and leaves this form open.
    ''' </summary>
    Private Sub proctosetexamcond()
        Me.Cursor = Cursors.WaitCursor
        Dim cmd As OleDbCommand
        Dim intqusid As Integer = 0  'used for insertion into the table
        Dim i As Integer
        Dim shstartques As Short
        Dim qusno As Integer
        Dim totalquestions As Integer = fetch_questions()

        'clear the QuestIds
        cmd = New OleDbCommand("delete from QuestIds", con)
        cmd.ExecuteNonQuery()

        'Clear Ansids
        cmd = New OleDbCommand("delete from AnsIds", con)
        cmd.ExecuteNonQuery()

        'get the selected exam
        Dim selectedexam As Integer
        ' When no numbered exam is checked the loop runs to completion, leaving i = noofexams and
        ' selectedexam = 0, and the branches below test that. Example: four exams with Final
        ' checked gives i = 4.
        For i = 0 To noofexams - 1
            If rdoexam(i).Checked = True Then
                selectedexam = i + 1
                Exit For
            End If
        Next

        ' On resume, QuestIds and AnsIds are rebuilt from the saved Question_status, and the
        ' selection branches below are skipped.
        If checkfor_lastattempted() = True Then
            If MsgBox("Do you want to continue with the previous exam?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                proctoinsert_qid_table()
                gblnExamMode = True
                Dim frmins As New frminstructions("Previous Exam")
                frmins.Show()
                Me.Cursor = Cursors.Default
                Dispose(False)
                Exit Sub
            Else  'clear the questions status
                cmd = New OleDbCommand("delete * from Question_status", con)
                cmd.ExecuteNonQuery()
            End If
        Else
            cmd = New OleDbCommand("delete * from Question_status", con)
            cmd.ExecuteNonQuery()
        End If


        ' Final exam: draws gintExTotQues questions from the whole Questions table, starting at
        ' position 1.
        If i = noofexams And rdofinalexam.Checked = True Then 'code for checking the final exam
            If totalquestions = 0 Then
                'inform the user that there are no questions
                MsgBox("Questions are not available")
                gblnExamMode = False
                update_exammodefalse()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            gblnFullExam = True
            shstartques = 1
            Fetchquesfor_finalexam("Questions", gintExTotQues, True, False, shstartques)
        ElseIf i = noofexams And rdobookmarkexam.Checked = True Then 'for checking bookmarked exam
            'get the count of bookmarked questions
            qusno = fetch_bookmarkedques()
            ' With no bookmarks the user stays on this form. Otherwise the bookmark count becomes
            ' both the question total and the maximum score.
            If qusno = 0 Then
                'inform the user that there are no questions
                MsgBox("Bookmarked questions are not available")
                'check for no bookmark
                procto_endis_customexams()
                gblnExamMode = False
                update_exammodefalse()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            gintExTotQues = qusno
            gintDerMaxScore = gintExTotQues
            'get the no of questions for the exam
            fetch_custquest("BookMarkExam", qusno, False, False)
        ElseIf i = noofexams And rdoincorquesexam.Checked = True Then 'for checking incorrect questions exam
            'get the count of incorrect questions
            qusno = fetch_incorrectques()
            ' Same rule as bookmarks, using the incorrectquesexam count.
            If qusno = 0 Then
                'inform the user that there are no questions
                MsgBox("Incorrect questions are not available")
                procto_endis_customexams()
                gblnExamMode = False
                update_exammodefalse()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            gintExTotQues = qusno
            gintDerMaxScore = gintExTotQues
            'get the no of questions for the exam
            fetch_custquest("incorrectquesexam", qusno, False, False)
        Else
            ' Reaching here with selectedexam = 0 means no option in the panel is checked.
            If selectedexam = 0 Then
                MsgBox("Please select any of the exam from Select Exam panel")
                gblnExamMode = False
                update_exammodefalse()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'check for questions if total questions are zero then
            If totalquestions = 0 Then
                'inform the user that there are no questions
                MsgBox("Questions are not available")
                gblnExamMode = False
                update_exammodefalse()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' This is the start position in Questions. For example, with 50 questions per exam,
            ' exam 3 starts at (2 * 50) + 1 = 101. shstartques is a Short, so a start beyond 32767
            ' raises an overflow error.
            shstartques = ((selectedexam - 1) * gintExTotQues) + 1
            FetchQuest("Questions", gintExTotQues, True, True, shstartques)
        End If

        ' Only one option in panelselexam can be checked, so at most one of the blocks below opens
        ' an instructions form, titled after that choice.
        Dim k As Integer
        For k = 0 To noofexams - 1
            If rdoexam(k).Checked = True Then
                Dim frmins As New frminstructions("Exam" + CStr(k + 1))
                frmins.Show()
                Me.Cursor = Cursors.Default
                Dispose(False)
            End If
        Next

        If rdofinalexam.Checked = True Then
            Dim frmins As New frminstructions("Final Exam")
            frmins.Show()
            Me.Cursor = Cursors.Default
            Dispose(False)
        End If

        If rdobookmarkexam.Checked = True Then
            Dim frmins As New frminstructions("Bookmarked Questions Exam")
            frmins.Show()
            Me.Cursor = Cursors.Default
            Dispose(False)
        End If

        If rdoincorquesexam.Checked = True Then
            Dim frmins As New frminstructions("Incorrectly Answered Questions Exam")
            frmins.Show()
            Me.Cursor = Cursors.Default
            Dispose(False)
        End If
    End Sub

    ''' <summary>
    ''' Deletes any earlier location file named from the user's email in the application folder,
    ''' then calls procto_getuserloc and waits one second.
    ''' </summary>
    Private Sub fetch_userloc()
        Me.Cursor = Cursors.WaitCursor
        Dim filname As String
        filname = getuniquefilename()
        Dim filnamloc As String
        filnamloc = App_path() & "\" & filname & ".txt"
        If File.Exists(filnamloc) Then
            File.Delete(filnamloc)
        End If
        procto_getuserloc()
        System.Threading.Thread.Sleep(1000)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Strips ".", "@" and "-" from gstremailid and appends "_loc". Example:
    ''' "user.name@mail-host.net" gives "usernamemailhostnet_loc".
    ''' </summary>
    Private Function getuniquefilename() As String
        Dim filname As String
        filname = gstremailid
        filname = Replace(filname, ".", "")
        filname = Replace(filname, "@", "")
        filname = Replace(filname, "-", "")
        filname = filname + "_loc"

        Return filname
    End Function

    ''' <summary>
    ''' Copies Qind and Qid from Question_status into QuestIds in Qind order. It then inserts every
    ''' Answers row of each question into AnsIds and sets the question total and maximum score from
    ''' the QuestIds count. It relies on QuestIds and AnsIds having been emptied first by
    ''' proctosetexamcond.
    ''' </summary>
    Private Sub proctoinsert_qid_table()
        'code to insert into the qids table
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("select Qind,Qid from Question_status order by Qind", con)
        rdr = cmd.ExecuteReader()
        Dim qind, qid As Integer
        While rdr.Read()
            qind = rdr.Item(0)
            qid = rdr.Item(1)
            cmd = New OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" + CStr(qind) + "," + CStr(qid) + ")", con)
            cmd.ExecuteNonQuery()
        End While
        rdr.Close()

        'insert into answer ids table
        Dim qusid As Integer
        cmd = New OleDbCommand("SELECT QId FROM QuestIds order by [Index] ", con)
        rdr = cmd.ExecuteReader()
        Dim drqus As OleDbDataReader
        Dim n As Integer
        While rdr.Read()
            qusid = rdr.Item(0)

            cmd = New OleDbCommand("SELECT [Index] FROM Answers where QId = " + CStr(qusid) + " order by [Index]", con)
            drqus = cmd.ExecuteReader()
            While drqus.Read()   'for that qid get the correct answer id
                ' n starts at 0 and is never reset, so AnsIds indexes run on across questions.
                ' Example: a first question with 4 answers uses 1–4, and the next question's
                ' answers start at 5.
                n = n + 1
                cmd = New OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (" + CStr(n) + "," & drqus.Item(0) & "," & qusid & ")", con)
                cmd.ExecuteNonQuery()
            End While
            drqus.Close()
        End While
        rdr.Close()
        Dim qidcount As Integer
        cmd = New OleDbCommand("select count(Qid) from QuestIds", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            qidcount = rdr.Item(0)
        End If
        rdr.Close()
        gintExTotQues = qidcount
        gintDerMaxScore = gintExTotQues
    End Sub

    ''' <summary>
    ''' Total row count of Questions, used to refuse an exam when the table is empty.
    ''' </summary>
    Private Function fetch_questions() As Integer
        Dim i As Integer
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        'get the total no of questions
        cmd = New OleDbCommand("select count(*) from Questions", con)
        rdr = cmd.ExecuteReader()
        rdr.Read()
        i = rdr.Item(0)
        rdr.Close()
        Return i
    End Function

    Private Function fetch_bookmarkedques() As Integer
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)
        rdr = cmd.ExecuteReader()
        rdr.Read()
        Dim i As Integer = rdr.Item(0)
        rdr.Close()
        Return i
    End Function

    ''' <summary>
    ''' Counts Cust_Ques_Exam rows for the index returned by fetch_examind by reading through them.
    ''' </summary>
    Private Function fetch_customiseques() As Integer
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim examind, i As Integer
        examind = fetch_examind()
        cmd = New OleDbCommand("SELECT * FROM Cust_Ques_Exam where custexamind=" + CStr(examind), con)
        rdr = cmd.ExecuteReader()
        While rdr.Read()
            i = i + 1
        End While
        rdr.Close()
        Return i
    End Function

    Private Function fetch_examind() As Integer
        Dim examind As Integer
        Return examind
    End Function

    Private Function fetch_incorrectques() As Integer
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("SELECT Count (*) FROM incorrectquesexam", con)
        rdr = cmd.ExecuteReader()
        rdr.Read()
        Dim i As Integer = rdr.Item(0)
        rdr.Close()
        Return i
    End Function

    ''' <summary>
    ''' Counts User_Cust_Exam rows by reading through them.
    ''' </summary>
    Private Function fetch_customiseexams() As Integer
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim i As Integer
        cmd = New OleDbCommand("select * from User_Cust_Exam", con)
        rdr = cmd.ExecuteReader()
        While rdr.Read()
            i = i + 1
        End While
        rdr.Close()
        Return i
    End Function

    ''' <summary>
    ''' Detaches the created controls from the panel. It uses the current noofexams, so it must run
    ''' before that count is reloaded.
    ''' </summary>
    Private Sub remove_but()
        Dim i As Integer
        For i = 0 To noofexams - 1
            panelselexam.Controls.Remove(rdoexam(i))
        Next
        panelselexam.Controls.Remove(rdofinalexam)
        panelselexam.Controls.Remove(rdobookmarkexam)
        panelselexam.Controls.Remove(rdoincorquesexam)
        panelselexam.Controls.Remove(butclearbookmark)
        panelselexam.Controls.Remove(butclearincorrect)
    End Sub

    ''' <summary>
    ''' Rebuilds the exam panel from AdminConfig row Index 1. Old controls are removed using the old
    ''' count, then the new count and the LearnMode/ExamMode flags are read and the controls
    ''' recreated. Unlike fetch_admindet it neither checks a mode nor applies ExamsEnabled, so new
    ''' exam buttons start enabled.
    ''' </summary>
    Public Sub setdefcond_Examconf()
        'check for radio buttons are set from the condition
        'remove all radio buttons
        remove_but()
        'set the radio buttons
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("select LearnMode,ExamMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        rdr = cmd.ExecuteReader()
        rdr.Read()
        noofexams = rdr.Item(2)
        If rdr.Item(0) = True Then
            rdolearnmode.Enabled = True
        Else
            rdolearnmode.Enabled = False
        End If
        If rdr.Item(1) = True Then
            rdoexammode.Enabled = True
        Else
            rdoexammode.Enabled = False
        End If
        'create radiobut for no of exams
        createradiobut_forexams()
        rdr.Close()
    End Sub

    Private Sub mnumanagesavedres_Click(sender As Object, e As EventArgs)
        butnext_Click(butnext, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Follows the learn-mode path of procto_loadnextform, but keeps the full ExamName. Example:
    ''' "X#Networking" becomes "X#Networking Practice Tests". It also does not stamp the exam date
    ''' and time.
    ''' </summary>
    Private Sub mnulearnmode_Click(sender As Object, e As EventArgs)
        rdolearnmode.Checked = True
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            gstrExamName = rdr.Item(0)
            gstrExamName += " Practice Tests"

            gintExTotQues = rdr.Item(1)
            gintDerMaxScore = gintExTotQues

            gintExamTime = rdr.Item(2)
            gstrexamcode = rdr.Item(6)
        End If
        rdr.Close()
        If rdolearnmode.Checked = True Then
            Dim frmshowsett As New frmsettings
            frmshowsett.Show()

            Dispose(False)
        End If
    End Sub

    Private Sub butexit_Click(sender As Object, e As EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub mnulogout_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub mnucont_Click(sender As Object, e As EventArgs)
        ' code for the help file here
        Dim strhlpfilnm As String = My.Application.Info.DirectoryPath + "\exam_engine_help.chm"
        Help.ShowHelp(CType(Me.ParentForm, Control), strhlpfilnm, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudisc_Click(sender As Object, e As EventArgs)
        Dim frmflow As New Frmflowchartanddisclaimer("d")
        frmflow.ShowDialog()
    End Sub

    Private Sub mnureg_Click(sender As Object, e As EventArgs)
        Dim frmflow As New Frmflowchartanddisclaimer("f")
        frmflow.ShowDialog()
    End Sub

    Private Sub mnuabout_Click(sender As Object, e As EventArgs)
        Dim frmabt As New frmabout
        frmabt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Giving the panel focus lets it receive MouseWheel events while the pointer is over it.
    ''' </summary>
    Private Sub panelselexam_MouseEnter(sender As Object, e As EventArgs) Handles panelselexam.MouseEnter
        panelselexam.Focus()
    End Sub

    ''' <summary>
    ''' Scrolls 2 units per wheel event, clamped to the scroll range. Example: at Value 1 with
    ''' Minimum 0, scrolling up sets 0 rather than -1.
    ''' </summary>
    Private Sub panelselexam_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelselexam.MouseWheel
        If e.Delta > 0 Then
            If panelselexam.VerticalScroll.Value - 2 >= panelselexam.VerticalScroll.Minimum Then
                panelselexam.VerticalScroll.Value -= 2
            Else
                panelselexam.VerticalScroll.Value = panelselexam.VerticalScroll.Minimum
            End If
        Else
            If panelselexam.VerticalScroll.Value + 2 <= panelselexam.VerticalScroll.Maximum Then
                panelselexam.VerticalScroll.Value += 2
            Else
                panelselexam.VerticalScroll.Value = panelselexam.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing exam mode shows and enables the exam options, subject to the admin flags.
    ''' </summary>
    Private Sub rdoexammode_Click(sender As Object, e As EventArgs) Handles rdoexammode.Click
        'exam mode
        If rdoexammode.Checked = True Then
            'code for enabling the radio buttons
            enablerdobut_inexammode()
        End If
    End Sub

    ''' <summary>
    ''' Application.Exit closes forms with ApplicationExitCall as the reason, so close_video in
    ''' FormClosing is not reached on this path.
    ''' </summary>
    Private Sub mnuexit_Click(sender As Object, e As EventArgs)
        proctosave_usercount()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' custombanner.png is preferred and stretched to fit. Otherwise banner.png is shown with the
    ''' designer's SizeMode and must exist, or FromFile throws. Image.FromFile keeps the file locked
    ''' while the image is in use.
    ''' </summary>
    Private Sub procto_addlogo()
        If File.Exists(My.Application.Info.DirectoryPath + "\custombanner.png") Then
            piclogo.Image = System.Drawing.Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\custombanner.png"))
            piclogo.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            piclogo.Image = System.Drawing.Image.FromFile(IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\banner.png"))
        End If
    End Sub

    Private Sub buthelp_Click(sender As Object, e As EventArgs) Handles buthelp.Click
    End Sub

    ''' <summary>
    ''' Opens the exam configuration form with an empty argument and disposes this one.
    ''' </summary>
    Private Sub butexamconf_Click(sender As Object, e As EventArgs) Handles butexamconf.Click
        'call the form exam conf
        Dim frmexconf As New frmexamconf("")
        frmexconf.Show()
        Dispose(False)
    End Sub

    ''' <summary>
    ''' Only checks that the file exists in the application folder; its contents are not read.
    ''' </summary>
    Private Function check_supervisorpass_exists() As Boolean
        Dim strpassword As String = ""
        Dim strfilename As String = "supervisorpass.enc"
        Dim filnam As String
        filnam = App_path() & "\" & strfilename

        If File.Exists(filnam) Then
            check_supervisorpass_exists = True
        Else
            check_supervisorpass_exists = False
        End If

    End Function

    ''' <summary>
    ''' Uses the first AdminConfig row; an empty table gives False.
    ''' </summary>
    Private Function check_loginenabled() As Boolean
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim blnlogin As Boolean
        cmd = New OleDbCommand("select EnableLogin from AdminConfig", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            blnlogin = rdr.Item(0)
        End If
        rdr.Close()
        If blnlogin = True Then
            check_loginenabled = True
        Else
            check_loginenabled = False
        End If
    End Function

    Private Sub procto_endis_customexams()
    End Sub

    ''' <summary>
    ''' Opens the results form without blocking this one.
    ''' </summary>
    Private Sub butresults_Click(sender As Object, e As EventArgs) Handles butresults.Click
        Dim frmcandres As New frmcandresults
        frmcandres.Show()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.examvendor.example/products/cbt-exam-engine-with-author-help/exam-engine-modes.htm")
    End Sub


    ''' <summary>
    ''' Returns the field after the first "#". Example: "A#B#C" gives "B", and a name with no "#" is
    ''' returned unchanged.
    ''' </summary>
    Private Function procto_extractexname(ByVal strtmpexname As String) As String

        Dim arr() As String = Split(strtmpexname, "#")
        If UBound(arr) > 0 Then
            Return arr(1)
        Else
            Return strtmpexname
        End If

    End Function

    ''' <summary>
    ''' Reads the first AdminConfig ExamName: a name containing "#" gives "st", and anything else,
    ''' including an empty table, gives "mt".
    ''' </summary>
    Private Function functoret_exammode() As String
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim StrExamName As String = ""
        cmd = New OleDbCommand("SELECT ExamName FROM AdminConfig ", con)
        rdr = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            StrExamName = rdr.Item(0)
        End If
        rdr.Close()
        Dim arr() As String = Split(StrExamName, "#")
        If UBound(arr) > 0 Then
            Return "st"
        Else
            Return "mt"
        End If
    End Function

End Class
End Namespace
