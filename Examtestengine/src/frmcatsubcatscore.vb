' Scores an exam sitting per category and per subcategory and shows the results in two grids. On
' load, each category's questions that appear in QuestIds are marked against AnsSelected, and a
' row with a percentage and Pass or Fail is added to the category grid. Each category row is then
' re-judged from its subcategories. The subcategory pass writes the same running fields and a
' shared result array that the grade helpers read back, so a subcategory calculation must run just
' before its results are graded. Double-clicking a category row repeats the subcategory pass for
' that category alone.
Imports System.Data.OleDb

Namespace Examtestengine
Public Class frmcatsubcatscore

    ''' <summary>
    ''' Running total of grades earned across every answer check on this form; nothing here resets
    ''' it, so it also grows during subcategory passes and on each double-click.
    ''' </summary>
    Dim CorAnswers As Integer
    ''' <summary>
    ''' Grades earned in the category or subcategory being scored; it is reset at the start of each
    ''' one and incremented by the checkansfor_ methods.
    ''' </summary>
    Dim CatCorAns As Integer
    ''' <summary>
    ''' Sum of the grades of the attempted questions in the current category or subcategory, not a
    ''' count of questions; zero suppresses that grid row.
    ''' </summary>
    Dim CatTotQues As Integer
    ''' <summary>
    ''' Results of the last subcategory pass as "subcatid#result#catind" entries; the final slot is
    ''' always an unused empty string, so readers stop one short of UBound.
    ''' </summary>
    Dim strsubcatresarr() As String

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub

    Private Sub frmcatsubcatscore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = e.Cancel
        End If
    End Sub

    Private Sub frmcatsubcatscore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        display_catwisescore()
    End Sub

    ''' <summary>
    ''' Fills dgcatwisescore with one row per category that has attempted marks, then hands the
    ''' finished rows to functoretcatgrade for subcategory adjustments.
    ''' </summary>
    Private Sub display_catwisescore()
        Dim datcats As New DataTable
        Dim dadcats As OleDbDataAdapter
        Dim intcatind As Integer
        Dim strcatname As String
        Dim cmdques As OleDbCommand
        Dim drques As OleDbDataReader
        Dim intqid As Integer
        Dim strqtype, strsubqtype As String
        Dim ShCatMaxScore As Integer
        Dim shQuesGrade As Integer
        Dim intcatper As Integer
        Dim strcatres As String = ""
        Dim catind As Integer
        Dim rind As Integer
        Dim catsname As String = ""

        ' Clearing first keeps rind, which starts at 0, aligned with the grid's row indexes.
        dgcatwisescore.Rows.Clear()

        'fetching from category table
        dadcats = New OleDbDataAdapter("select * from Categories", con)
        dadcats.Fill(datcats)
        For Each r As DataRow In datcats.Rows
            intcatind = r.Item("Index")
            strcatname = r.Item("CatName")

            ' These are shared fields because the checkansfor_ methods add into CatCorAns, so they
            ' must be zeroed for each category.
            CatCorAns = 0 'catwiseque grade counter
            CatTotQues = 0
            ShCatMaxScore = 0 'fetch catwisemaxscore

            cmdques = New OleDbCommand("select * from Questions where CatInd=" & intcatind, con)
            drques = cmdques.ExecuteReader
            While drques.Read
                intqid = drques("QId")
                strqtype = drques("QType")
                strsubqtype = drques("Subqtype")

                ' Only questions listed in QuestIds are scored; the category's other questions
                ' count neither toward the earned marks nor toward the total.
                If check_qid_existsin_questids(intqid) Then
                    ' Fetched again for every attempted question; it stays 0 when nothing is
                    ' attempted or the column is null, which selects the fallback branch below.
                    ShCatMaxScore = fetch_catmaxscore(intcatind)

                    shQuesGrade = fetch_categoryscore(intcatind, intqid)
                    CatTotQues = CatTotQues + shQuesGrade

                    ' Captured here so the row describes the current category; whenever CatTotQues
                    ' ends nonzero, these were set during this iteration.
                    catind = intcatind
                    catsname = strcatname

                    ' HT and PDF questions are marked by their Subqtype; any other type or subtype
                    ' adds to the total but earns nothing.
                    Select Case strqtype
                        Case "S"
                            checkansfor_singletypeques(intqid)

                        Case "M"
                            checkansfor_multipletypeques(intqid)

                        Case "HT", "PDF"
                            Select Case strsubqtype
                                Case "S"
                                    checkansfor_singletypeques(intqid)

                                Case "M"
                                    checkansfor_multipletypeques(intqid)

                            End Select
                    End Select

                End If

            End While
            drques.Close()

            ' A category whose attempted questions total zero marks gets no grid row.
            If CatTotQues <> 0 Then
                If ShCatMaxScore <> 0 Then
                    ' Division is floating-point and the assignment rounds to Integer: 7 earned of
                    ' a maximum of 9 gives 77.78, stored as 78. The configured maximum is the
                    ' denominator, not the marks actually attempted.
                    intcatper = CatCorAns / ShCatMaxScore * 100
                    strcatres = functoret_catres(intcatper, ShCatMaxScore, catind, "y")
                Else
                    ' Without a configured maximum, the attempted marks are the denominator (6 of
                    ' 8 gives 75), and the fixed 65 percent rule in functoret_catres decides.
                    intcatper = CatCorAns / CatTotQues * 100
                    strcatres = functoret_catres(intcatper, CatTotQues, catind, "n")
                End If

                dgcatwisescore.Rows.Add()
                ' Column 0 shows a 1-based serial, and its Tag carries the category index that
                ' functoretcatgrade and the double-click handler read back.
                dgcatwisescore.Rows(rind).Cells(0).Value = rind + 1
                dgcatwisescore.Rows(rind).Cells(0).Tag = catind
                dgcatwisescore.Rows(rind).Cells(1).Value = catsname
                dgcatwisescore.Rows(rind).Cells(2).Value = intcatper
                dgcatwisescore.Rows(rind).Cells(3).Value = strcatres
                rind = rind + 1
            End If

        Next

        'functoretgrade
        functoretcatgrade()
    End Sub


    ''' <summary>
    ''' With "y" the percentage is turned back into marks on intcatmaxscore and compared with the
    ''' category pass score; with "n" a fixed 65 percent threshold applies and the fetched pass
    ''' score goes unused.
    ''' </summary>
    Private Function functoret_catres(ByVal intcatper As Short, ByVal intcatmaxscore As Short, ByVal curcatind As Short, ByVal strstat As String) As String
        Dim intcatpassscore As Short
        Dim intmarks As Integer
        Dim catres As String = ""

        intcatpassscore = fetch_catpassscore(curcatind)

        Select Case strstat
            Case "y"
                ' For example, 78 percent of a maximum of 9 is 7.02, stored as 7; a pass score of
                ' 7 gives Pass, and a pass score of 8 gives Fail.
                intmarks = (intcatper * intcatmaxscore) / 100
                If intmarks < intcatpassscore Then
                    catres = "Fail"
                Else
                    catres = "Pass"
                End If

            Case "n"
                ' At the boundary, exactly 65 passes.
                If intcatper < 65 Then
                    catres = "Fail"
                Else
                    catres = "Pass"
                End If
        End Select
        Return catres
    End Function

    ''' <summary>
    ''' Reads catpassscore for one category; a missing row or null column gives 0, so any marks pass
    ''' in the "y" branch.
    ''' </summary>
    Private Function fetch_catpassscore(ByVal curcatind As Integer) As Integer
        Dim cmdcatpass As New OleDbCommand("select * from categories where [Index]=" & curcatind, con)
        Dim drcatpass As OleDbDataReader
        Dim catpass As Integer

        drcatpass = cmdcatpass.ExecuteReader

        If drcatpass.HasRows Then
            drcatpass.Read()
            catpass = IIf(IsDBNull(drcatpass("catpassscore")), 0, drcatpass("catpassscore"))
        End If
        drcatpass.Close()

        Return catpass
    End Function

    ''' <summary>
    ''' Grade of one question, filtered by both question id and category; it returns 0 when that
    ''' category has no such question.
    ''' </summary>
    Private Function fetch_categoryscore(ByVal intcatind As Short, ByVal shqid As Short) As Short
        'retrieves current question's marks
        Dim cmdqscore As New OleDbCommand("select Grade from Questions where Qid=" & shqid & " and CatInd=" & intcatind, con)
        Dim drqscore As OleDbDataReader
        Dim shGrade As Short
        drqscore = cmdqscore.ExecuteReader

        If drqscore.HasRows Then
            drqscore.Read()
            shGrade = drqscore.Item(0)
        End If
        drqscore.Close()
        Return shGrade
    End Function

    ''' <summary>
    ''' Reads catmaxscore; a missing row or null column gives 0, which the caller treats as no
    ''' maximum configured.
    ''' </summary>
    Private Function fetch_catmaxscore(ByVal curcatind As Integer) As Integer
        Dim cmdcatmax As New OleDbCommand("select * from categories where [Index]=" & curcatind, con)
        Dim drcatmax As OleDbDataReader
        Dim catmax As Integer

        drcatmax = cmdcatmax.ExecuteReader

        If drcatmax.HasRows Then
            drcatmax.Read()
            catmax = IIf(IsDBNull(drcatmax("catmaxscore")), 0, drcatmax("catmaxscore"))
        End If
        drcatmax.Close()

        Return catmax
    End Function

    ''' <summary>
    ''' True when QuestIds holds at least one row for the id; the row contents are not read.
    ''' </summary>
    Private Function check_qid_existsin_questids(ByVal inttmpqid As Integer) As Boolean
        'checks whether random question is attempted by candidate
        Dim cmdqid As New OleDbCommand("select * from QuestIds where QId = " & inttmpqid, con)
        Dim drqid As OleDbDataReader
        Dim blnattempted As Boolean

        drqid = cmdqid.ExecuteReader
        If drqid.HasRows Then
            blnattempted = True
        End If
        drqid.Close()
        Return blnattempted

    End Function

    ''' <summary>
    ''' Adds the question's grade to both running totals when the first selected answer equals the
    ''' first answer flagged correct; with no selection, nothing is added.
    ''' </summary>
    Private Sub checkansfor_singletypeques(ByVal shqid As Short)
        '*****checks answers for single answer type questions
        Dim cmdcorrectans As OleDbCommand
        Dim cmdselectedans As OleDbCommand
        Dim drcorrectans As OleDbDataReader
        Dim drselectedans As OleDbDataReader
        Dim shGrade As Short

        shGrade = functo_ret_grade(shqid)

        cmdcorrectans = New OleDbCommand("SELECT [Index] FROM Answers where QId = " & shqid & " and CorrectAns = yes", con)
        drcorrectans = cmdcorrectans.ExecuteReader
        drcorrectans.Read()

        cmdselectedans = New OleDbCommand("SELECT Answer FROM AnsSelected where QId = " & shqid, con)
        drselectedans = cmdselectedans.ExecuteReader

        If drselectedans.HasRows Then
            drselectedans.Read()
            ' Only one row from each side is compared, so a second correct answer or a second
            ' selection plays no part.
            If drcorrectans(0) = drselectedans(0) Then
                CatCorAns = CatCorAns + shGrade
                CorAnswers = CorAnswers + shGrade
            End If
        End If
        drcorrectans.Close()
        drselectedans.Close()
    End Sub

    ''' <summary>
    ''' Awards the grade only for an exact match: the selected count must equal the correct count,
    ''' and every correct answer must be among the selections. With correct {2,4}, selecting {2,4}
    ''' scores, {2,3} fails the per-answer check and {2} fails the count check.
    ''' </summary>
    Private Sub checkansfor_multipletypeques(ByVal shqid As Short)
        '*****checks answers for multiple answer type questions
        Dim cmdmultcorrectans As OleDbCommand
        Dim cmdmultselectedans As OleDbCommand
        Dim drmultcorrectans As OleDbDataReader
        Dim drmultselectedans As OleDbDataReader
        Dim BlnIsCorrect As Boolean
        Dim intselectedanscount As Integer
        Dim inttmpcorrectanscount As Integer
        Dim shGrade As Short

        shGrade = functo_ret_grade(shqid)

        ' Starts true and is cleared by any failed check; with zero correct answers and zero
        ' selections, the loop finds nothing and the grade is awarded.
        BlnIsCorrect = True

        '*****count of correctanswers in answers table
        cmdmultcorrectans = New OleDbCommand("select count(*) from Answers where Qid=" & shqid & " and CorrectAns=Yes", con)
        drmultcorrectans = cmdmultcorrectans.ExecuteReader
        If drmultcorrectans.HasRows Then
            drmultcorrectans.Read()
            inttmpcorrectanscount = drmultcorrectans(0)
            drmultcorrectans.Close()
        End If

        ''*****count of selected answers in answerselected table
        cmdmultselectedans = New OleDbCommand("select count(*) from AnsSelected where Qid=" & shqid, con)
        drmultselectedans = cmdmultselectedans.ExecuteReader
        If drmultselectedans.HasRows Then
            drmultselectedans.Read()
            intselectedanscount = drmultselectedans(0)
            drmultselectedans.Close()
        End If

        '*****count of selected answers = count of correct answers
        If inttmpcorrectanscount = intselectedanscount Then
            cmdmultcorrectans = New OleDbCommand("SELECT [Index] FROM Answers where QId = " & shqid & " and CorrectAns = yes", con)
            drmultcorrectans = cmdmultcorrectans.ExecuteReader

            While drmultcorrectans.Read
                cmdmultselectedans = New OleDbCommand("SELECT count(*) FROM AnsSelected where QId =" & shqid & " and Answer = " & drmultcorrectans(0), con)
                drmultselectedans = cmdmultselectedans.ExecuteReader
                drmultselectedans.Read()

                ' The first correct answer missing from the selections ends the check; its reader
                ' is closed before the loop is left.
                If drmultselectedans(0) = 0 Then
                    BlnIsCorrect = False
                    drmultselectedans.Close()
                    Exit While
                End If
                drmultselectedans.Close()
            End While

        Else
            '*****no of selected answers != no of correct answers
            BlnIsCorrect = False
        End If

        If BlnIsCorrect = True Then
            CatCorAns = CatCorAns + shGrade
            CorAnswers = CorAnswers + shGrade
        End If
        drmultcorrectans.Close()
    End Sub

    ''' <summary>
    ''' Reads the question's Grade by id alone, unlike fetch_categoryscore; it returns 0 when the id
    ''' is not found.
    ''' </summary>
    Private Function functo_ret_grade(ByVal inttmpqid As Short) As Short
        'retrieves current question's marks
        Dim cmdqscore As New OleDbCommand("select * from Questions where Qid=" & inttmpqid, con)
        Dim drqscore As OleDbDataReader
        Dim shGrade As Short

        drqscore = cmdqscore.ExecuteReader
        If drqscore.HasRows Then
            drqscore.Read()
            shGrade = drqscore("Grade")

        End If
        drqscore.Close()
        Return shGrade
    End Function

    ''' <summary>
    ''' Recomputes the subcategory grid for the category in the current row and, if a must-pass
    ''' subcategory failed, marks that category Fail; this handler never writes a Pass back.
    ''' </summary>
    Private Sub dgcatwisescore_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgcatwisescore.CellDoubleClick
        Dim curindex As Integer
        Dim intcatind As Integer
        Dim strsubcatres As String
        curindex = dgcatwisescore.CurrentRow.Index
        intcatind = dgcatwisescore.Rows(curindex).Cells(0).Tag
        calculate_subcatwisescore(intcatind)

        ' No rows means no subcategory of this category has attempted marks, so the category
        ' result is left unchanged.
        If dgsubcatwisescore.Rows.Count = 0 Then
            MsgBox("Subcategories not found")
            strsubcatres = ""
        Else
            strsubcatres = functo_ret_subcatgrade()
            If strsubcatres = "Fail" Then
                dgcatwisescore.Rows(curindex).Cells(3).Value = strsubcatres
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scores each subcategory of one category the same way display_catwisescore scores categories,
    ''' writing dgsubcatwisescore and rebuilding strsubcatresarr. It reuses CatCorAns and
    ''' CatTotQues, so it overwrites whatever totals they held.
    ''' </summary>
    Private Sub calculate_subcatwisescore(ByVal intcatind As Integer)
        Dim datsubcats As New DataTable
        Dim dadsubcats As OleDbDataAdapter
        Dim strsubcatname As String
        Dim cmdques As OleDbCommand
        Dim drques As OleDbDataReader
        Dim intqid As Integer
        Dim strqtype, strsubqtype As String
        Dim ShSubcatMaxScore As Integer
        Dim shQuesGrade As Integer
        Dim intsubcatper As Integer
        Dim strsubcatres As String = ""
        Dim subcatind As Integer
        Dim rind As Integer
        Dim subcatname As String = ""

        Dim intsubcatid As Integer

        ' Starts with one empty slot; each added row fills the last slot and then grows the array
        ' by one.
        strsubcatresarr = New String(0) {}
        dgsubcatwisescore.Rows.Clear()

        'fetching from subcategory table
        dadsubcats = New OleDbDataAdapter("select * from Subcategory where maincatid=" & intcatind, con)
        dadsubcats.Fill(datsubcats)

        For Each r As DataRow In datsubcats.Rows
            intsubcatid = r.Item("subcatid")
            strsubcatname = r.Item("subcatname")

            CatCorAns = 0 'catwiseque grade counter
            CatTotQues = 0
            ShSubcatMaxScore = 0 'fetch catwisemaxscore

            ' Questions are matched on both the category index and the subcategory index.
            cmdques = New OleDbCommand("select * from Questions where CatInd=" & intcatind & " and subcatind=" & intsubcatid, con)
            drques = cmdques.ExecuteReader

            While drques.Read
                intqid = drques("QId")
                strqtype = drques("QType")
                strsubqtype = drques("Subqtype")

                If check_qid_existsin_questids(intqid) Then
                    ShSubcatMaxScore = fetch_subcatmaxscore(intcatind, intsubcatid)

                    shQuesGrade = fetch_categoryscore(intcatind, intqid)
                    CatTotQues = CatTotQues + shQuesGrade

                    subcatind = intsubcatid
                    subcatname = strsubcatname

                    Select Case strqtype
                        Case "S"
                            checkansfor_singletypeques(intqid)

                        Case "M"
                            checkansfor_multipletypeques(intqid)

                        Case "HT", "PDF"
                            Select Case strsubqtype
                                Case "S"
                                    checkansfor_singletypeques(intqid)

                                Case "M"
                                    checkansfor_multipletypeques(intqid)
                            End Select
                    End Select

                End If
            End While
            drques.Close()

            ' Same rule as for categories: nothing attempted means no row and no array entry.
            If CatTotQues <> 0 Then
                If ShSubcatMaxScore <> 0 Then
                    intsubcatper = CatCorAns / ShSubcatMaxScore * 100
                    strsubcatres = functoret_subcatres(intsubcatper, ShSubcatMaxScore, subcatind, "y", intcatind)
                Else
                    intsubcatper = CatCorAns / CatTotQues * 100
                    strsubcatres = functoret_subcatres(intsubcatper, CatTotQues, subcatind, "n", intcatind)
                End If

                dgsubcatwisescore.Rows.Add()
                dgsubcatwisescore.Rows(rind).Cells(0).Value = rind + 1
                dgsubcatwisescore.Rows(rind).Cells(0).Tag = subcatind
                dgsubcatwisescore.Rows(rind).Cells(1).Value = subcatname
                dgsubcatwisescore.Rows(rind).Cells(2).Value = intsubcatper
                dgsubcatwisescore.Rows(rind).Cells(3).Value = strsubcatres

                ' Entry format is subcatid#result#catind, for example "3#Fail#1", which
                ' functo_ret_subcatgrade splits back apart.
                strsubcatresarr(UBound(strsubcatresarr, 1)) = subcatind & "#" & strsubcatres & "#" & intcatind
                ReDim Preserve strsubcatresarr(UBound(strsubcatresarr, 1) + 1)

                rind = rind + 1
            End If

        Next
    End Sub

    ''' <summary>
    ''' Subcategory maximum, looked up by subcategory and parent category; 0 when the row is missing
    ''' or the column is null.
    ''' </summary>
    Private Function fetch_subcatmaxscore(ByVal curcatind As Integer, ByVal intsubcatid As Integer) As Integer
        Dim cmdsubcatmax As New OleDbCommand("select * from Subcategory where subcatid=" & intsubcatid & " and maincatid=" & curcatind, con)
        Dim drsubcatmax As OleDbDataReader
        Dim subcatmax As Integer

        drsubcatmax = cmdsubcatmax.ExecuteReader

        If drsubcatmax.HasRows Then
            drsubcatmax.Read()
            subcatmax = IIf(IsDBNull(drsubcatmax("subcatmaxscore")), 0, drsubcatmax("subcatmaxscore"))
        End If
        drsubcatmax.Close()

        Return subcatmax
    End Function

    ''' <summary>
    ''' Same rules as functoret_catres, but the pass score comes from the subcategory row, and
    ''' intcatind lets that lookup match the parent category.
    ''' </summary>
    Private Function functoret_subcatres(ByVal intcatper As Short, ByVal intcatmaxscore As Short, ByVal cursubcatind As Short, ByVal strstat As String, ByVal intcatind As Integer) As String
        Dim intcatpassscore As Short
        Dim intmarks As Integer
        Dim catres As String = ""

        intcatpassscore = fetch_subcatpassscore(intcatind, cursubcatind)

        Select Case strstat
            Case "y"
                intmarks = (intcatper * intcatmaxscore) / 100
                If intmarks < intcatpassscore Then
                    catres = "Fail"
                Else
                    catres = "Pass"
                End If

            Case "n"
                If intcatper < 65 Then
                    catres = "Fail"
                Else
                    catres = "Pass"
                End If
        End Select
        Return catres
    End Function


    ''' <summary>
    ''' Returns 0 when the row is missing or the column is null, so any mark total passes the "y"
    ''' check.
    ''' </summary>
    Private Function fetch_subcatpassscore(ByVal curcatind As Short, ByVal intsubcatid As Short) As Short
        Dim cmdsubcatpass As New OleDbCommand("select * from Subcategory where subcatid=" & intsubcatid & " and maincatid=" & curcatind, con)
        Dim drsubcatpass As OleDbDataReader
        Dim subcatpass As Integer

        drsubcatpass = cmdsubcatpass.ExecuteReader

        If drsubcatpass.HasRows Then
            drsubcatpass.Read()
            subcatpass = IIf(IsDBNull(drsubcatpass("subcatpassscore")), 0, drsubcatpass("subcatpassscore"))
        End If
        drsubcatpass.Close()

        Return subcatpass
    End Function

    ''' <summary>
    ''' Returns Fail only when some subcategory in the last pass failed and is flagged must-pass; a
    ''' failed optional subcategory, or an empty pass, leaves Pass.
    ''' </summary>
    Private Function functo_ret_subcatgrade() As String
        '**retrieves subcatgrades
        Dim strgrade As String = "Pass"
        Dim i As Integer
        Dim strresarr() As String
        Dim intsubcatid As Integer
        Dim strstatus As String
        Dim intcatind As Integer
        Dim blnmustpass As Boolean

        ' Stops one before UBound because the last slot is the unused empty string.
        For i = 0 To UBound(strsubcatresarr, 1) - 1
            strresarr = Split(strsubcatresarr(i), "#")

            intsubcatid = strresarr(0)
            strstatus = strresarr(1)
            intcatind = strresarr(2)

            blnmustpass = functoret_subcatmustpass(intcatind, intsubcatid)

            If strstatus = "Fail" Then
                If blnmustpass = True Then
                    strgrade = "Fail"
                    Exit For
                End If
            End If
        Next
        Return strgrade
    End Function

    ''' <summary>
    ''' Reads subcatmustpass as a Boolean; it is False when no row matches.
    ''' </summary>
    Private Function functoret_subcatmustpass(ByVal curcatind As Integer, ByVal intsubcatind As Integer) As Boolean
        Dim cmdsubcatpass As New OleDbCommand("select * from Subcategory where subcatid=" & intsubcatind & " and maincatid=" & curcatind, con)
        Dim drsubcatpass As OleDbDataReader
        Dim subcatstatus As Boolean
        drsubcatpass = cmdsubcatpass.ExecuteReader

        If drsubcatpass.HasRows Then
            drsubcatpass.Read()
            subcatstatus = drsubcatpass("subcatmustpass")
        End If
        drsubcatpass.Close()
        Return subcatstatus
    End Function

    ''' <summary>
    ''' Re-judges each category row from its subcategories: a failed must-pass subcategory turns the
    ''' row to Fail, and otherwise the row keeps the Pass or Fail it already shows. Each call to
    ''' calculate_subcatwisescore redraws dgsubcatwisescore, so afterwards that grid shows the
    ''' subcategories of the last category row.
    ''' </summary>
    Private Sub functoretcatgrade()
        Dim ind As Integer
        Dim strcatres As String
        Dim intcatind As Integer
        Dim blncatmustpass As Boolean
        Dim strsubcatres As String

        For ind = 0 To dgcatwisescore.Rows.Count - 1
            intcatind = dgcatwisescore.Rows(ind).Cells(0).Tag
            strcatres = dgcatwisescore.Rows(ind).Cells(3).Value
            blncatmustpass = functoret_catmustpass(intcatind)
            ' Must come before functo_ret_subcatgrade, which grades whatever strsubcatresarr this
            ' call has just built.
            calculate_subcatwisescore(intcatind)

            strsubcatres = functo_ret_subcatgrade()
            If strsubcatres = "Fail" Then
                dgcatwisescore.Rows(ind).Cells(3).Value = strsubcatres
            Else
                If strcatres = "Fail" Then
                    If blncatmustpass Then
                        dgcatwisescore.Rows(ind).Cells(3).Value = strcatres
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads catmustpass as a Boolean; it is False when no category row matches.
    ''' </summary>
    Private Function functoret_catmustpass(ByVal curcatind As Integer) As Boolean
        Dim cmdcatpass As New OleDbCommand("select * from categories where [Index]=" & curcatind, con)
        Dim drcatpass As OleDbDataReader
        Dim catstatus As Boolean
        drcatpass = cmdcatpass.ExecuteReader

        If drcatpass.HasRows Then
            drcatpass.Read()
            catstatus = drcatpass("catmustpass")
        End If
        drcatpass.Close()
        Return catstatus
    End Function


End Class
End Namespace
