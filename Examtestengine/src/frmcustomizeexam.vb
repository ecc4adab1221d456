' Lets the user pick questions from the Questions table into a named custom exam and stores that
' choice through OleDb commands on con. The exam's name and index go in User_Cust_Exam, and each
' chosen question gets a row in Cust_Ques_Exam. On load, the question grid lists every question
' with its category; in edit mode a question is ticked when a Cust_Ques_Exam row already links it
' to the exam. The category grid shows how many chosen questions fall in each category. Saving
' writes the exam row, then syncs the ticks, then recounts, and later steps find the exam by its
' typed name, so that order matters.
Namespace Examtestengine
''' <summary>
''' Dialog for building a custom exam. strmode "a" creates a new exam and "e" edits the exam
''' whose index is intexind. Any other value leaves both grids empty on load.
''' </summary>
Public Class frmcustomizeexam
    Dim inttotques As Integer
    ''' <summary>
    ''' Selects the branch in load, save and counting, and moves from "a" to "e" after the first
    ''' successful save.
    ''' </summary>
    Dim strmode As String
    ''' <summary>
    ''' Holds the last saved exam name, which the save handler uses to decide whether the exam is
    ''' being renamed.
    ''' </summary>
    Dim strexname As String
    ''' <summary>
    ''' Exam index used by the edit-mode queries; it comes from the constructor and is replaced with
    ''' the new index once an added exam is saved.
    ''' </summary>
    Dim intexind As Integer
    Public Sub New(ByVal stropenmode As String, ByVal intexamind As Integer, ByVal strexamname As String)
        InitializeComponent()
        strmode = stropenmode
        intexind = intexamind
        strexname = strexamname
    End Sub
    ''' <summary>
    ''' Only a close started by the user disposes the form here.
    ''' </summary>
    Private Sub frmcustomizeexam_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Dispose()
        End If
    End Sub
    Private Sub frmcustomizeexam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_examcombo()

        ' In add mode no ticks are set, so the question grid starts with nothing selected.
        If strmode = "a" Then
            lblexamname.Text = "Enter Exam Name:"
            butsave.Text = "Save"
            procto_display_questions_ingrid()
            procto_display_category_grid()

            lbltotquesselected.Text = ""
            lbltotquesselected.Text = "Total Question selected: 0"
        ElseIf strmode = "e" Then
            txtexamname.Text = strexname
            lblexamname.Text = "Exam Name:"
            butsave.Text = "Update"
            procto_display_edit_quesingrid()
            procto_display_editcategory_grid()

            ' The edit-mode count uses intexind, so it reflects rows already stored for that exam
            ' before any change.
            Dim inttotq As Integer = fetch_totalques()
            lbltotquesselected.Text = ""
            lbltotquesselected.Text = "Total Question selected: " & inttotq
        End If

    End Sub
    Private Sub cboselexam_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marking every key as handled discards typed characters, so a combo wired to this handler
        ' accepts only list selection.
        e.Handled = True
    End Sub
    Private Sub fill_examcombo()

    End Sub
    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        Dim inttotq As Integer = 0

        ' A blank name stops the save before any database command runs.
        If Me.txtexamname.Text = "" Then
            MsgBox("Please enter the exam name")
            Me.txtexamname.Focus()
            Exit Sub
        End If

        ' The duplicate-name check runs when adding, and in edit mode when the exam is renamed.
        If strmode = "a" OrElse UCase(Me.txtexamname.Text) <> UCase(strexname) Then
            If check_examname_exists() = True Then
                MsgBox("Exam Name already exist give different name")
                Me.txtexamname.Focus()
                Exit Sub
            End If
        End If

        ' The exam row must exist before the question rows are synced, because proctosave_custques
        ' finds the exam index by looking up the typed name.
        procto_save_custexams()
        proctosave_custques()
        inttotq = fetch_totalques()
        ' Refreshes only the category counts, and the question grid keeps the user's ticks.
        update_total_category_ques_selected()
        lbltotquesselected.Text = ""
        lbltotquesselected.Text = "Total Question selected: " & inttotq

    End Sub
    ''' <summary>
    ''' Returns True when at least one User_Cust_Exam row matches the typed name, and the reader is
    ''' closed on both paths.
    ''' </summary>
    Private Function check_examname_exists() As Boolean

        Dim strexname As String = Me.txtexamname.Text
        Dim cmdcheck As New OleDb.OleDbCommand("select * from User_Cust_Exam where custexamname=?", con)
        ' The name is passed upper-cased, so whether a match is found depends on how the stored
        ' names are cased and compared.
        cmdcheck.Parameters.AddWithValue("@custexamname", UCase(strexname))
        Dim dtcheck As OleDb.OleDbDataReader = cmdcheck.ExecuteReader
        If dtcheck.HasRows Then
            dtcheck.Close()
            Return True
        Else
            dtcheck.Close()
            Return False
        End If

    End Function
    Private Sub procto_save_custexams()
        Dim strexname As String = Me.txtexamname.Text
        ' The new index is one above the current highest, so if the highest stored index is 7 the
        ' new exam gets 8.
        Dim intnewexind As Integer = func_toret_examind()
        intnewexind = intnewexind + 1
        If strmode = "a" Then
            Dim cmdexam As New OleDb.OleDbCommand("insert into User_Cust_Exam(custexamind,custexamname)values(" & intnewexind & ",?)", con)
            cmdexam.Parameters.AddWithValue("@custexamname", strexname)
            cmdexam.ExecuteNonQuery()
            MsgBox("Saved")
            ' From now on the form edits the exam it has just saved.
            strmode = "e"
            intexind = intnewexind
        ElseIf strmode = "e" Then
            Dim cmdexam As New OleDb.OleDbCommand("update User_Cust_Exam set custexamname=? where custexamind=" & intexind, con)
            cmdexam.Parameters.AddWithValue("@custexamname", strexname)
            cmdexam.ExecuteNonQuery()
            MsgBox("Updated")
        End If
        ' The local strexname shadows the field, so Me is needed to store the saved name as the
        ' new baseline for the rename check.
        Me.strexname = strexname
    End Sub
    Private Function func_toret_examind()
        Dim intexamind As Integer = 0
        ' Rows with index 0 are left out of the maximum.
        Dim cmdexam As New OleDb.OleDbCommand("select max(custexamind) from User_Cust_Exam where custexamind<>0", con)
        Dim dtexam As OleDb.OleDbDataReader = cmdexam.ExecuteReader
        If dtexam.HasRows Then
            dtexam.Read()
            ' On an empty table max returns Null, which becomes 0, so the first exam gets index 1.
            intexamind = IIf(IsDBNull(dtexam.Item(0)), 0, dtexam.Item(0))
        End If
        dtexam.Close()
        Return intexamind
    End Function
    ''' <summary>
    ''' Brings Cust_Ques_Exam in line with the question grid: each ticked row is inserted if it is
    ''' absent and each unticked row is deleted if it is present.
    ''' </summary>
    Private Sub proctosave_custques()
        Dim intqid, intcatind As Integer
        ' This index, looked up once by the typed name, is the one the delete branch uses.
        Dim intexind As Integer = fetch_examind()
        Dim intcnt As Integer
        For intcnt = 0 To Me.datagrdcustomize.Rows.Count - 1
            ' A checkbox cell that was never set holds Nothing, which Convert.ToBoolean turns into
            ' False, so such rows take the delete branch.
            Dim blncheck As Boolean = Convert.ToBoolean(Me.datagrdcustomize.Rows(intcnt).Cells(4).Value)
            If blncheck = True Then
                intexind = fetch_examind()
                intqid = Me.datagrdcustomize.Rows(intcnt).Cells(1).Value
                ' The category index is read from the cell Tag that the grid fill methods set, not
                ' from the displayed category name.
                intcatind = Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag
                insertinto_custques_table(intqid, intcatind, intexind)
            ElseIf blncheck = False Then
                intqid = Me.datagrdcustomize.Rows(intcnt).Cells(1).Value
                intcatind = Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag
                deletefrom_custques_table(intqid, intcatind, intexind)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the first column of the first row whose name equals the typed text, or 0 when no row
    ''' matches, and callers use 0 as an exam index.
    ''' </summary>
    Private Function fetch_examind() As Integer
        Dim intexind As Integer = 0
        Dim cmdex As New OleDb.OleDbCommand("select * from User_Cust_Exam where custexamname=?", con)
        cmdex.Parameters.AddWithValue("@custexamname", Me.txtexamname.Text)
        Dim dtex As OleDb.OleDbDataReader = cmdex.ExecuteReader
        If dtex.HasRows Then
            dtex.Read()
            intexind = dtex.Item(0)
        End If
        dtex.Close()
        Return intexind
    End Function
    Private Sub insertinto_custques_table(ByVal intqid As Integer, ByVal intcatind As Integer, ByVal exind As Integer)
        ' Existence is checked by question and exam only, so a question already linked under any
        ' category is not inserted twice.
        Dim blnexists As Boolean = check_ques_exists(intqid, exind)
        If blnexists = False Then
            Dim cmdins As New OleDb.OleDbCommand("insert into Cust_Ques_Exam(Qid,catind,custexamind)values(" & intqid & "," & intcatind & "," & exind & ")", con)
            cmdins.ExecuteNonQuery()
        End If
    End Sub
    Private Sub deletefrom_custques_table(ByVal intqid As Integer, ByVal intcatind As Integer, ByVal exind As Integer)
        ' The existence check ignores category, but the delete also matches catind, so a row
        ' stored under a different category survives.
        Dim blnexists As Boolean = check_ques_exists(intqid, exind)
        If blnexists = True Then
            Dim cmddelete As New OleDb.OleDbCommand("delete * from Cust_Ques_Exam where Qid=" & intqid & " and catind=" & intcatind & " and custexamind=" & exind, con)
            cmddelete.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the question is linked to the given exam, whatever its category.
    ''' </summary>
    Private Function check_ques_exists(ByVal intqid As Integer, ByVal exind As Integer) As Boolean
        Dim cmdcheck As New OleDb.OleDbCommand("select * from Cust_Ques_Exam where Qid=" & intqid & " and custexamind=" & exind, con)
        Dim dtcheck As OleDb.OleDbDataReader = cmdcheck.ExecuteReader
        If dtcheck.HasRows Then
            dtcheck.Close()
            Return True
        Else
            dtcheck.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' "e" counts against the index of the exam being edited, while "a" looks the index up by the
    ''' typed name. Any other mode falls off the end and returns 0.
    ''' </summary>
    Private Function fetch_totalques() As Integer
        ' The count is taken by reading and tallying every matching row, not by a count query.
        Dim intcnt As Integer = 0
        Dim intexamind As Integer = 0
        If strmode = "e" Then
            Dim cmdcount As New OleDb.OleDbCommand("select * from Cust_Ques_Exam where custexamind=" & intexind, con)
            Dim dtcount As OleDb.OleDbDataReader = cmdcount.ExecuteReader
            While dtcount.Read
                intcnt = intcnt + 1
            End While
            dtcount.Close()
            Return intcnt
        ElseIf strmode = "a" Then
            ' In add mode there is no stored index yet, so the exam is found by the name typed in
            ' the text box.
            intexamind = fetch_examind()
            Dim cmdcount As New OleDb.OleDbCommand("select * from Cust_Ques_Exam where custexamind=" & intexamind, con)
            Dim dtcount As OleDb.OleDbDataReader = cmdcount.ExecuteReader
            While dtcount.Read
                intcnt = intcnt + 1
            End While
            dtcount.Close()
            Return intcnt
        End If
    End Function
    ''' <summary>
    ''' Recomputes the selected-question total for each category row, with each row costing one name
    ''' lookup and one count query.
    ''' </summary>
    Private Sub update_total_category_ques_selected()
        Dim intcnt As Integer = 0
        For intcnt = 0 To Me.datagrdcategory.Rows.Count - 1
            Dim strname As String = Me.datagrdcategory.Rows(intcnt).Cells(1).Value
            ' Tag holds the category index that the category grid fill stored in cell 1.
            Dim intcatind As Integer = Me.datagrdcategory.Rows(intcnt).Cells(1).Tag
            Dim inttotq As Integer = fetch_totcatques(intcatind)
            ' Only the count column changes, and the names and row numbers stay as they are.
            Me.datagrdcategory.Rows(intcnt).Cells(2).Value = inttotq
        Next
    End Sub
    Private Sub fetch_quesdetfor_exam()
        Dim strtext As String = ""
        Dim strprv As String = ""
        Dim intval As Integer
        Dim stqno, endqno As Integer

        If strtext <> "" Then
            strprv = Microsoft.VisualBasic.Right(strtext, 1)
        End If
        intval = CInt(strprv)
        stqno = (intval - 1) * inttotques + 1
        procto_display_questions_ingrid()

    End Sub
    ''' <summary>
    ''' Rebuilds the question grid with every question in Qid order: cell 0 is a 1-based row number,
    ''' cell 1 the Qid, cell 2 the question text, and cell 3 the category name with the category
    ''' index in its Tag.
    ''' </summary>
    Private Sub procto_display_questions_ingrid()
        Dim intqid As Int16
        Dim intmaxqno, intcnt, intdispcnt As Integer
        Dim strqname As String
        Me.datagrdcustomize.Rows.Clear()
        Dim cmdquery As New OleDb.OleDbCommand("select QID,QName,CatInd from Questions order by Qid ", con)
        Dim dtquery As OleDb.OleDbDataReader = cmdquery.ExecuteReader
        While dtquery.Read
            intqid = dtquery.Item(0)
            Dim intcatind As Integer = dtquery.Item(2)
            ' Each question row costs one extra query on Categories to fetch its category name.
            Dim strcatname As String = fetch_catname(intcatind)
            Me.datagrdcustomize.Rows.Add()
            Me.datagrdcustomize.Rows(intcnt).Cells(0).Value = intcnt + 1
            Me.datagrdcustomize.Rows(intcnt).Cells(1).Value = intqid
            Me.datagrdcustomize.Rows(intcnt).Cells(2).Value = dtquery.Item(1)
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag = dtquery.Item(2)
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag = dtquery.Item(2)
            ' Because the grid was cleared first, intcnt always equals the index of the row just
            ' added.
            intcnt = intcnt + 1
        End While
        dtquery.Close()

    End Sub
    ''' <summary>
    ''' Fills the category grid in category index order. Cell 1 holds the name with the index in its
    ''' Tag, and cell 2 holds the count of selected questions.
    ''' </summary>
    Private Sub procto_display_category_grid()
        Dim strcat As String = ""
        Dim introwcnt As Integer
        Dim cmdcat As New OleDb.OleDbCommand("select * from Categories order by [Index]", con)
        Dim dtcat As OleDb.OleDbDataReader = cmdcat.ExecuteReader
        Me.datagrdcategory.Rows.Clear()
        While dtcat.Read
            Me.datagrdcategory.Rows.Add()
            Dim intcatind As Integer = dtcat.Item(0)
            strcat = dtcat.Item(1)
            ' This count looks the exam up by the typed name, unlike the edit-mode fill, which
            ' uses intexind.
            Dim intval As Integer = fetch_totcatques(intcatind)
            Me.datagrdcategory.Rows(introwcnt).Cells(0).Value = introwcnt + 1
            Me.datagrdcategory.Rows(introwcnt).Cells(1).Value = strcat
            Me.datagrdcategory.Rows(introwcnt).Cells(1).Tag = intcatind
            Me.datagrdcategory.Rows(introwcnt).Cells(2).Value = intval
            introwcnt = introwcnt + 1
        End While
        dtcat.Close()
    End Sub
    ''' <summary>
    ''' Same fill as the add-mode question grid, with cell 4 added to show whether each question is
    ''' already linked to the exam.
    ''' </summary>
    Private Sub procto_display_edit_quesingrid()
        Dim intqid As Int16
        Dim intmaxqno, intcnt, intdispcnt As Integer
        Dim strqname As String
        Me.datagrdcustomize.Rows.Clear()
        Dim cmdquery As New OleDb.OleDbCommand("select QID,QName,CatInd from Questions order by Qid ", con)
        Dim dtquery As OleDb.OleDbDataReader = cmdquery.ExecuteReader

        While dtquery.Read
            intqid = dtquery.Item(0)
            Dim intcatind As Integer = dtquery.Item(2)
            Dim strcatname As String = fetch_catname(intcatind)

            Me.datagrdcustomize.Rows.Add()

            Me.datagrdcustomize.Rows(intcnt).Cells(0).Value = intcnt + 1
            Me.datagrdcustomize.Rows(intcnt).Cells(1).Value = intqid
            Me.datagrdcustomize.Rows(intcnt).Cells(2).Value = dtquery.Item(1)
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag = dtquery.Item(2)
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(intcnt).Cells(3).Tag = dtquery.Item(2)
            ' A question is ticked when any Cust_Ques_Exam row links it to intexind, regardless of
            ' its category.
            If check_ques_exists(intqid, intexind) = True Then
                Me.datagrdcustomize.Rows(intcnt).Cells(4).Value = True
            Else
                Me.datagrdcustomize.Rows(intcnt).Cells(4).Value = False
            End If
            intcnt = intcnt + 1

        End While
        dtquery.Close()

    End Sub
    ''' <summary>
    ''' Same layout as the add-mode category grid, but the counts come from intexind instead of a
    ''' lookup by name.
    ''' </summary>
    Private Sub procto_display_editcategory_grid()
        Dim strcat As String = ""
        Dim introwcnt As Integer
        Dim cmdcat As New OleDb.OleDbCommand("select * from Categories order by [Index]", con)
        Dim dtcat As OleDb.OleDbDataReader = cmdcat.ExecuteReader
        Me.datagrdcategory.Rows.Clear()
        While dtcat.Read
            Me.datagrdcategory.Rows.Add()
            Dim intcatind As Integer = dtcat.Item(0)
            strcat = dtcat.Item(1)
            Dim intval As Integer = functo_ret_tocatques(intcatind)
            Me.datagrdcategory.Rows(introwcnt).Cells(0).Value = introwcnt + 1
            Me.datagrdcategory.Rows(introwcnt).Cells(1).Value = strcat
            Me.datagrdcategory.Rows(introwcnt).Cells(1).Tag = intcatind
            Me.datagrdcategory.Rows(introwcnt).Cells(2).Value = intval
            introwcnt = introwcnt + 1
        End While
        dtcat.Close()
    End Sub
    ''' <summary>
    ''' Counts the rows in Cust_Ques_Exam for one category of the exam whose index is held in
    ''' intexind.
    ''' </summary>
    Private Function functo_ret_tocatques(ByVal intcatind As Integer) As Integer
        Dim intcnt As Integer
        Dim cmdcount As New OleDb.OleDbCommand("select * from Cust_Ques_Exam where catind=" & intcatind & " and custexamind=" & intexind, con)
        Dim dtcount As OleDb.OleDbDataReader = cmdcount.ExecuteReader
        While dtcount.Read
            intcnt = intcnt + 1
        End While
        dtcount.Close()
        Return intcnt
    End Function
    Private Function fetch_totcatques(ByVal intcatind As Integer) As Integer
        Dim intcnt As Integer
        ' The local intexind shadows the field and holds the index found by name, so the result
        ' follows the text box rather than the stored index.
        Dim intexind As Integer = fetch_examind()
        Dim cmdcount As New OleDb.OleDbCommand("select * from Cust_Ques_Exam where catind=" & intcatind & " and custexamind=" & intexind, con)
        Dim dtcount As OleDb.OleDbDataReader = cmdcount.ExecuteReader
        While dtcount.Read
            intcnt = intcnt + 1
        End While
        dtcount.Close()
        Return intcnt
    End Function
    ''' <summary>
    ''' Returns the category's name, or "" when no category has that index.
    ''' </summary>
    Private Function fetch_catname(ByVal intcatind As Integer) As String
        Dim strcatname As String = ""
        Dim cmdcat As New OleDb.OleDbCommand("select CatName from Categories where [Index]=" & intcatind, con)
        Dim dtcat As OleDb.OleDbDataReader = cmdcat.ExecuteReader
        If dtcat.HasRows Then
            dtcat.Read()
            strcatname = dtcat.Item(0)
        End If
        dtcat.Close()
        Return strcatname
    End Function
    Private Sub cboselexam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Fills the question grid with at most intmaxques questions from the table named by strtbl,
    ''' starting at Qid intstques.
    ''' </summary>
    Private Sub proctodisp_quesingrid(ByVal strtbl As String, ByVal intmaxques As Int16, ByVal intstques As Int16)
        Dim intcurq As Int16 = 0
        Me.datagrdcustomize.Rows.Clear()
        ' BETWEEN includes both ends, so for a start of 11 and a maximum of 10 the query covers
        ' Qid 11 to 21, which is 11 ids.
        Dim cmdquery As New OleDb.OleDbCommand("select QID,QName,CatInd from " & strtbl & " where QID between " & intstques & " and " & intstques + intmaxques & " order by Qid ", con)
        Dim intqid, intmaxqno, intcnt, intdispcnt As Int16
        Dim strqname As String
        Dim dtquery As OleDb.OleDbDataReader = cmdquery.ExecuteReader
        Dim rno As Integer
        While dtquery.Read

            intqid = dtquery.Item(0)

            Dim intcatind As Integer = dtquery.Item(2)
            Dim strcatname As String = fetch_catname(intcatind)

            Me.datagrdcustomize.Rows.Add()
            Me.datagrdcustomize.Rows(rno).Cells(0).Value = rno + 1
            Me.datagrdcustomize.Rows(rno).Cells(1).Value = intqid
            Me.datagrdcustomize.Rows(rno).Cells(2).Value = dtquery.Item(1)
            Me.datagrdcustomize.Rows(rno).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(rno).Cells(3).Tag = dtquery.Item(2)
            Me.datagrdcustomize.Rows(rno).Cells(3).Value = strcatname
            Me.datagrdcustomize.Rows(rno).Cells(3).Tag = dtquery.Item(2)
            intcurq = intcurq + 1
            rno = rno + 1
            ' The row limit trims that inclusive range, so the example above stops after 10 rows
            ' even when 11 match.
            If intcurq >= intmaxques Then
                Exit While
            End If
        End While
        dtquery.Close()
    End Sub
End Class
End Namespace
