Imports System.Data.OleDb

Namespace Examtestengine
''' <summary>
''' Exam Configuration: the AdminConfig settings that the mode screen and the instructions read,
''' saved back when the user changes them.
''' </summary>
Public Class frmexamconf
    ''' <summary>
    ''' Set from the constructor argument.
    ''' </summary>
    Dim strcaller As String

    Public Sub New(ByVal strfrom As String)
        InitializeComponent()
        strcaller = strfrom
    End Sub

    Private Sub frmexamconf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the row with Index 1 is read; without it the controls keep their designer values.
        Dim cmd As New OleDbCommand("select * from AdminConfig where [Index] = 1 ", con)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        If rdr.HasRows Then
            rdr.Read()
            chklearnmode.Checked = rdr("LearnMode")
            chkexammode.Checked = rdr("ExamMode")
            txtexams.Text = rdr("Exams")
            ' A null field is shown as an empty box.
            txtexamsenabled.Text = IIf(IsDBNull(rdr("ExamsEnabled")), "", rdr("ExamsEnabled"))
            chkfinalexam.Checked = rdr("FinalExam")
            chkbookmarked.Checked = rdr("BookmarkedQues")
            chkincorrect.Checked = rdr("IncorrectQues")
            chklogin.Checked = rdr("EnableLogin")
            chkschedule.Checked = rdr("Enablescheduletime")
            txtstarttime.Text = IIf(IsDBNull(rdr("starttime")), "", rdr("starttime"))
            chkgeolocation.Checked = rdr("geolocation")
            chkimagecasting.Checked = rdr("imagecasting")
            chkvideocasting.Checked = rdr("videocasting")
        End If
        rdr.Close()
    End Sub

    Private Sub butsave_Click(sender As Object, e As EventArgs) Handles butsave.Click
        Dim intexams As Integer
        ' Values such as "0", "-1" or "2.5" are rejected before anything is saved.
        If Not Integer.TryParse(txtexams.Text.Trim, intexams) OrElse intexams < 1 Then
            MsgBox("Number of exams must be a whole number greater than 0")
            txtexams.Focus()
            Exit Sub
        End If
        Dim cmd As New OleDbCommand("update AdminConfig set LearnMode=?, ExamMode=?, Exams=?, ExamsEnabled=?, FinalExam=?, BookmarkedQues=?, IncorrectQues=?, EnableLogin=?, Enablescheduletime=?, starttime=?, geolocation=?, imagecasting=?, videocasting=? where [Index] = 1", con)
        ' The parameters are positional, so this order must match the SET list of the update.
        For Each value As Object In {chklearnmode.Checked, chkexammode.Checked, intexams, txtexamsenabled.Text.Trim, chkfinalexam.Checked,
                chkbookmarked.Checked, chkincorrect.Checked, chklogin.Checked, chkschedule.Checked, txtstarttime.Text.Trim,
                chkgeolocation.Checked, chkimagecasting.Checked, chkvideocasting.Checked}
            cmd.Parameters.AddWithValue("?", value)
        Next
        ' Only the row with Index 1 is updated; if it does not exist, nothing is saved and the
        ' message still appears.
        cmd.ExecuteNonQuery()
        MsgBox("Exam configuration saved", MsgBoxStyle.Information, "Exam Configuration")
    End Sub

    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Started by the launcher's Exam Configuration, closing ends the program; opened from the mode
    ''' screen, the mode screen comes back with its exam buttons rebuilt from the saved settings.
    ''' </summary>
    Private Sub frmexamconf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If Environment.GetCommandLineArgs().Contains("examconf") Then
                Application.Exit()
            Else
                Dim frmmode1 As New frmmode
                frmmode1.Show()
                ' This runs after Show, because Load builds the exam buttons that
                ' setdefcond_Examconf removes and then rebuilds with the new count.
                frmmode1.setdefcond_Examconf()
            End If
        End If
    End Sub
End Class
End Namespace
