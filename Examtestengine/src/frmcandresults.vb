Imports System.Data.OleDb

Namespace Examtestengine
''' <summary>
''' Previous Results of the user who logged in, newest first; one chosen opens its score report.
''' </summary>
Public Class frmcandresults

    Private Sub frmcandresults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting gblnResOpen makes the mode screen's Next button do nothing while this list is
        ' open; FormClosing clears it again.
        gblnResOpen = True
        For Each strcol As String In {"Date", "Time", "Exam", "Score", "Result"}
            lstresults.Columns.Add(strcol, 120)
        Next
        ' Only rows for the logged-in user are read, and they are sorted by ResultId descending so
        ' the newest result comes first.
        Dim cmd As New OleDbCommand("select ResultId,ExamDate,ExamTime,ExamNum,Score,Result from ExamResults where UserName=? order by ResultId desc", con)
        cmd.Parameters.AddWithValue("@UserName", gstrsuser)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        While rdr.Read()
            ' The cells follow the Date, Time, Exam, Score, Result column order added above, so
            ' the two lists must change together.
            Dim item As New ListViewItem({rdr.Item(1), rdr.Item(2), rdr.Item(3), CStr(rdr.Item(4)), rdr.Item(5)})
            ' The ResultId goes in the Tag so that butview_Click can open the matching score
            ' report.
            item.Tag = rdr.Item(0)
            lstresults.Items.Add(item)
        End While
        rdr.Close()
    End Sub

    Private Sub butview_Click(sender As Object, e As EventArgs) Handles butview.Click, lstresults.DoubleClick
        ' A double-click on empty space also lands here, so the selection check covers both
        ' triggers.
        If lstresults.SelectedItems.Count = 0 Then
            MsgBox("Please select a result")
            Exit Sub
        End If
        show_scorereport(lstresults.SelectedItems(0).Tag)
    End Sub

    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub frmcandresults_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        gblnResOpen = False
        ' When the program was started with the "results" argument, this list is the only screen,
        ' so a user close ends the whole application.
        If e.CloseReason = CloseReason.UserClosing And Environment.GetCommandLineArgs().Contains("results") Then
            Application.Exit()
        End If
    End Sub
End Class
End Namespace
