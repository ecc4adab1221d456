Imports System.Data.OleDb

Namespace Examtestengine
''' <summary>
''' Learn Mode settings: the learner picks one of the numbered exams' question sets, or all the
''' questions, and Next opens the instructions for it.
''' </summary>
Public Class frmsettings
    ''' <summary>
    ''' Questions per exam set (AdminConfig.NofQues). butnext_Click multiplies it by the chosen
    ''' set's index to find that set's first serial number.
    ''' </summary>
    Dim intnofques As Integer

    Private Sub frmsettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("SELECT Exams,NofQues FROM AdminConfig where [Index] = 1 ", con)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        If rdr.Read() Then
            ' With Exams = 3 the list reads Exam1, Exam2, Exam3, so SelectedIndex k stands for
            ' exam k+1.
            For i As Integer = 1 To rdr.Item(0)
                cboset.Items.Add("Exam" & i)
            Next
            intnofques = rdr.Item(1)
        End If
        rdr.Close()
        ' Added after the numbered sets, and butnext_Click recognises it by its text.
        cboset.Items.Add("All Questions")
    End Sub

    Private Sub butnext_Click(sender As Object, e As EventArgs) Handles butnext.Click
        If cboset.SelectedIndex < 0 Then
            MsgBox("Please select the questions to learn")
            Exit Sub
        End If
        ' Emptied first, so FetchQuest numbers from 1 and no earlier selection remains.
        Dim cmd As New OleDbCommand("delete from QuestIds", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete from AnsIds", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete * from Question_status", con)
        cmd.ExecuteNonQuery()
        If cboset.Text = "All Questions" Then
            FetchQuest("Questions", Integer.MaxValue, True, True, 1)
        Else
            ' Example: NofQues 20 and "Exam3" (index 2) give start serial 41, so questions 41 to
            ' 60 are taken, or fewer if the bank ends sooner.
            FetchQuest("Questions", intnofques, True, True, (cboset.SelectedIndex * intnofques) + 1)
        End If
        gintExTotQues = functoret_qids("select QId from QuestIds").Count
        gintDerMaxScore = gintExTotQues
        If gintExTotQues = 0 Then
            MsgBox("Questions are not available")
            Exit Sub
        End If
        gblnExamMode = False
        Dim frmins As New frminstructions(cboset.Text)
        frmins.Show()
        Dispose()
    End Sub

    Private Sub frmsettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close the user asks for goes back to the mode screen.
        If e.CloseReason = CloseReason.UserClosing Then
            Dim frmmode1 As New frmmode
            frmmode1.Show()
        End If
    End Sub
End Class
End Namespace
