' Lists the custom exams from User_Cust_Exam in the grid, one row per exam, with a serial number,
' the exam name and a question count taken from Cust_Ques_Exam. The exam index is kept in the Tag
' of each name cell. Delete asks for confirmation, removes the grid row, and then deletes the
' exam's question rows and its exam row. To do this it looks the index up again by name. Edit
' passes the stored index and name to frmcustomizeexam in mode "e" and then disposes this form.
' Every query runs through con, which must already be open.
Namespace Examtestengine
Public Class frmeditcustomizeexam

    ''' <summary>
    ''' Only a close started by the user disposes the form; other close reasons leave disposal to
    ''' the framework.
    ''' </summary>
    Private Sub frmeditcustomizeexam_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Select Case e.CloseReason
            Case CloseReason.UserClosing
                Me.Dispose()
        End Select
    End Sub

    Private Sub frmeditcustomizeexam_Load(sender As Object, e As EventArgs) Handles Me.Load
        procto_display_customexams()
    End Sub
    ''' <summary>
    ''' Clearing the grid first lets inti, which starts at 0, always point at the row just added.
    ''' For example, the third exam read fills row 2 with serial 3.
    ''' </summary>
    Private Sub procto_display_customexams()
        Dim cmddispcust As OleDb.OleDbCommand
        Dim rsddispcust As OleDb.OleDbDataReader
        Dim inti As Integer
        Dim intexamind As Integer
        Dim inttotquesofexam As Integer

        dgeditdelcustexam.Rows.Clear()

        cmddispcust = New OleDb.OleDbCommand("select * from User_Cust_Exam order by custexamind", con)
        rsddispcust = cmddispcust.ExecuteReader()
        While rsddispcust.Read
            dgeditdelcustexam.Rows.Add()

            dgeditdelcustexam.Rows(inti).Cells(0).Value = inti + 1
            ' Item(1) is shown as the exam name, and Item(0), the exam index, goes into the cell's
            ' Tag so butedit_Click can read it without another query.
            dgeditdelcustexam.Rows(inti).Cells(1).Value = rsddispcust.Item(1)
            intexamind = rsddispcust.Item(0)
            dgeditdelcustexam.Rows(inti).Cells(1).Tag = rsddispcust.Item(0)
            ' A separate count query runs for each exam listed.
            inttotquesofexam = fetch_totques(intexamind)
            dgeditdelcustexam.Rows(inti).Cells(2).Value = inttotquesofexam
            inti = inti + 1
        End While
        rsddispcust.Close()
    End Sub
    ''' <summary>
    ''' Counts matching questions by reading every row one at a time, so an exam with 12 question
    ''' rows returns 12 and an exam with none returns 0.
    ''' </summary>
    Private Function fetch_totques(intexamind As Integer) As Integer
        Dim cmdfetchquescount As OleDb.OleDbCommand
        Dim rsdfetchquescount As OleDb.OleDbDataReader
        Dim inttotcount As Integer

        cmdfetchquescount = New OleDb.OleDbCommand("select * from Cust_Ques_Exam where custexamind=" + CStr(intexamind), con)
        rsdfetchquescount = cmdfetchquescount.ExecuteReader
        While rsdfetchquescount.Read
            inttotcount = inttotcount + 1
        End While
        rsdfetchquescount.Close()
        Return inttotcount
    End Function

    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub


    Private Sub butdelete_Click(sender As Object, e As EventArgs) Handles butdelete.Click
        Dim introwin As Integer
        Dim inti As Integer
        Dim currrowind As Integer
        Dim strexamname As String
        Dim inttotques As Integer

        strexamname = ""
        If dgeditdelcustexam.Rows.Count > 0 Then
            ' The value -1 means no selected row has been found yet.
            introwin = -1
            If dgeditdelcustexam.Rows.Count = 0 Then
                MsgBox("No rows to delete")
            Else

                For inti = 0 To dgeditdelcustexam.Rows.Count - 1
                    If dgeditdelcustexam.Rows(inti).Selected = True Then
                        currrowind = dgeditdelcustexam.CurrentRow.Index
                        introwin = inti
                        ' The name and question count come from CurrentRow, while the loop stops
                        ' at the first selected row.
                        strexamname = dgeditdelcustexam.CurrentRow.Cells(1).Value

                        inttotques = dgeditdelcustexam.CurrentRow.Cells(2).Value
                        ' A nonzero count selects the warning that mentions questions. Answering
                        ' No leaves both the grid and the database unchanged.
                        If inttotques <> 0 Then
                            If MsgBox("Do you want to delete this exam , Questions are there in this exam", vbYesNo) = vbNo Then
                                Exit Sub
                            End If
                        ElseIf inttotques = 0 Then
                            If MsgBox("Do you want to delete this exam", vbYesNo) = vbNo Then
                                Exit Sub
                            End If
                        End If

                        ' The grid row is removed before the database rows are deleted, and Exit
                        ' For limits each click to one exam.
                        dgeditdelcustexam.Rows.Remove(dgeditdelcustexam.CurrentRow)
                        procto_delete_ques(strexamname)
                        Exit For
                    End If
                Next
                If introwin = -1 Then
                    MsgBox("Please select a row to delete")
                Else

                End If
            End If
        Else
            MsgBox("Exams are not found")
        End If
    End Sub

    ''' <summary>
    ''' Question rows are deleted before the exam row. The exam delete matches both the looked-up
    ''' index and the name.
    ''' </summary>
    Private Sub procto_delete_ques(strexamname As String)
        Dim cmddeleteques As OleDb.OleDbCommand
        Dim intexamindex As Integer

        intexamindex = fetch_examindex(strexamname)
        cmddeleteques = New OleDb.OleDbCommand("delete * from Cust_Ques_Exam where custexamind=" + CStr(intexamindex), con)
        cmddeleteques.ExecuteNonQuery()
        cmddeleteques = New OleDb.OleDbCommand("delete * from User_Cust_Exam where custexamind=" + CStr(intexamindex) & " and custexamname=?", con)
        cmddeleteques.Parameters.AddWithValue("@custexamname", strexamname)
        cmddeleteques.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Returns column 0 of the first row whose name matches, or 0 when no row matches.
    ''' </summary>
    Private Function fetch_examindex(strexamname As String) As Integer
        Dim cmdfetchindex As OleDb.OleDbCommand
        Dim rsdfetchindex As OleDb.OleDbDataReader
        Dim intexamindex As Integer

        intexamindex = 0
        cmdfetchindex = New OleDb.OleDbCommand("select * from User_Cust_Exam where custexamname=?", con)
        cmdfetchindex.Parameters.AddWithValue("@custexamname", strexamname)
        rsdfetchindex = cmdfetchindex.ExecuteReader
        If rsdfetchindex.HasRows Then
            rsdfetchindex.Read()
            intexamindex = rsdfetchindex.Item(0)
        End If
        rsdfetchindex.Close()
        Return intexamindex
    End Function


    ''' <summary>
    ''' Edits the first selected row.
    ''' </summary>
    Private Sub butedit_Click(sender As Object, e As EventArgs) Handles butedit.Click
        Dim introwin As Integer
        Dim inti As Integer
        Dim strexamname As String
        Dim intexamind As Integer

        strexamname = ""
        If dgeditdelcustexam.Rows.Count = 0 Then
            MsgBox("Custom Exam Details not found")
        Else
            introwin = -1
            For inti = 0 To dgeditdelcustexam.Rows.Count - 1
                If dgeditdelcustexam.Rows(inti).Selected = True Then
                    introwin = inti
                    Exit For
                End If
            Next
            If introwin = -1 Then
                MsgBox("Please select a row for editing a custom exam")
            Else
                ' Because Exit For left inti on the selected row, inti indexes it here.
                strexamname = dgeditdelcustexam.Rows(inti).Cells(1).Value
                intexamind = dgeditdelcustexam.Rows(inti).Cells(1).Tag
                Dim frmcustomizeexam As New frmcustomizeexam("e", intexamind, strexamname)
                ' ShowDialog blocks until the edit form closes, and only then is this form
                ' disposed.
                frmcustomizeexam.ShowDialog()
                Me.Dispose()
            End If
        End If
    End Sub

End Class
End Namespace
