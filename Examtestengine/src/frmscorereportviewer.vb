' Builds a score report from a '#'-delimited result string and a list of per-category strings
' passed to the constructor, then offers to save it as an RTF file. On load, the result fields
' fill the labels, and the bars in Panel1 are sized from the obtained and pass percentages. A
' monospaced summary is then appended to rtxtreport and its captions are bolded. Next, Panel1 is
' rendered to a PNG and pasted in through the clipboard, a column-aligned category table is added,
' and a save dialog writes out the whole box. Every step appends at the end of the text, so the
' call order fixes the report layout.
Imports System.Drawing.Graphics
Namespace Examtestengine
Public Class frmscorereportviewer
    ''' <summary>
    ''' Expected to hold at least eleven '#'-separated fields: name, date, time, exam number, grade,
    ''' score obtained, max score, pass score, percentage, pass/fail text and pass percentage.
    ''' </summary>
    Dim strres As String
    ''' <summary>
    ''' Each entry is "serial#category#score". Both loops stop at UBound - 1, so the last entry is
    ''' never read.
    ''' </summary>
    Dim strcatscore() As String
    Public Sub New(ByVal strresult As String, ByVal strcatscores() As String)
        InitializeComponent()
        strres = strresult
        strcatscore = strcatscores

    End Sub
    Private Sub frmscorereportviewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        display_content_inrichtextbox()
    End Sub
    Private Sub display_content_inrichtextbox()
        Dim strdisp As String = ""
        Dim intdispstart As Integer
        Dim strreportcontent() As String = Split(strres, "#")
        ' A result with no '#' yields one field and produces no report at all. A result with fewer
        ' than eleven fields throws when it is indexed.
        If UBound(strreportcontent) > 0 Then
            lblcandname.Text = strreportcontent(0)
            lbldate.Text = strreportcontent(1)
            lbltime.Text = strreportcontent(2)
            lblexamnum.Text = strreportcontent(3)
            lblgrade.Text = strreportcontent(4)
            lblscoreobt.Text = strreportcontent(5)
            lblmaxscore.Text = strreportcontent(6)
            lblpassscore.Text = strreportcontent(7)
            ' Field 8 is the obtained percentage, field 10 the pass percentage and field 9 the
            ' "Pass"/"Fail" text. The argument order does not follow the field order.
            display_percentagescale(CShort(strreportcontent(8)), CInt(strreportcontent(10)), strreportcontent(9))

            ' The caption labels are included in the text so that proctochange_fontinrichtextbox
            ' can find and bold them by their wording.
            strdisp = vbCrLf & vbCrLf & lblcname.Text & Space(2) & lblcandname.Text & Space(8) & lblexnum.Text & Space(2) & lblexamnum.Text & _
                    vbCrLf & vbCrLf & lbldt.Text & Space(2) & lbldate.Text & Space(8) & lbltm.Text & Space(2) & lbltime.Text & _
                    vbCrLf & vbCrLf & lblmaxscore.Text & Space(8) & lblpassscore.Text & _
                     vbCrLf & vbCrLf & lblscoreobt.Text & Space(8) & lblgrd.Text & Space(2) & lblgrade.Text & _
                    vbCrLf & vbCrLf
            ' The start offset and length are taken before appending, so only the new block
            ' receives the Courier font.
            intdispstart = Len(rtxtreport.Text)
            Dim intndisp As Integer = Len(strdisp)

            rtxtreport.AppendText(strdisp)

            rtxtreport.Select(intdispstart, intndisp)
            Dim MyFont As New Font("Courier New", 10, FontStyle.Regular)
            rtxtreport.SelectionFont = MyFont

            ' This searches the whole text with IndexOf, so only the first occurrence of each
            ' caption is bolded.
            proctochange_fontinrichtextbox()
            ' The panel is captured only after display_percentagescale has sized and placed the
            ' bars; the image is pasted only when it was saved.
            If save_image() Then
                ' The selection is collapsed to the end so that Paste inserts the image after the
                ' text instead of replacing the selected block.
                rtxtreport.SelectionStart = Len(rtxtreport.Text)
                rtxtreport.SelectionLength = 0
                Dim img As Image
                img = Image.FromFile(IO.Path.GetFullPath(App_path() & "\percscale.png"))
                Clipboard.SetImage(img)
                rtxtreport.Paste()
                ' Disposing the image releases its handle on percscale.png, which save_image
                ' overwrites on each report.
                img.Dispose()
            End If

            display_category_score()

            saveto_rtffile()
        End If
    End Sub
    Private Sub saveto_rtffile()
        ' The default name uses month-day and a 12-hour time without AM/PM. A morning and an
        ' evening report at the same clock time therefore get the same default name.
        Dim strdate As String = Date.Now.ToString("MMdd")
        strdate = Replace(strdate, "/", "")

        Dim strtimenow As String = Date.Now.ToString("hhmmss")

        Dim savedia As New System.Windows.Forms.SaveFileDialog
        savedia.Title = "Save As"
        savedia.Filter = "RTF File(*.rtf)|*.rtf"
        savedia.FilterIndex = 1
        savedia.InitialDirectory = App_path() & "\results"
        savedia.DefaultExt = ".txt"
        savedia.FileName = "score_history_" & strdate & "_" & strtimenow
        Dim strsavename As String
        If savedia.ShowDialog() = DialogResult.OK Then
            strsavename = savedia.FileName
            If strsavename <> "" Then
                rtxtreport.SaveFile(strsavename)
            End If
        End If
    End Sub
    Private Sub display_category_score()
        Dim i As Integer
        Dim strcategoryscore() As String

        Dim mstrdispcategory As String = vbCrLf & vbCrLf & "Category wise scoring"
        Dim myFont As New Font("Courier New", 12, FontStyle.Bold)
        Dim intncat, intftext, intnttext As Integer


        ' This is the width of the category column, including its trailing gap.
        Dim mintmcat As Integer = functionto_retcatlength()
        intftext = Len(rtxtreport.Text)
        intnttext = Len(mstrdispcategory)

        rtxtreport.AppendText(mstrdispcategory)

        rtxtreport.Select(intftext, intnttext)

        rtxtreport.SelectionFont = myFont

        ' "Category" is 8 characters long, so this padding lines "Score Obtained" up with the
        ' score column. For example, a longest name of 10 gives a width of 12, which puts 4 spaces
        ' after the heading.
        Dim mstrdispscores As String = vbCrLf & vbCrLf & "S.No  Category" & Space(mintmcat - 8) & "Score Obtained"
        For i = 0 To UBound(strcatscore) - 1
            strcategoryscore = Split(strcatscore(i), "#")
            intncat = Len(strcategoryscore(1))
            ' The serial is padded to 6 columns to match "S.No  ". A serial longer than 6
            ' characters makes Space throw.
            mstrdispscores = mstrdispscores & vbCrLf & vbCrLf & strcategoryscore(0) & Space(6 - Len(strcategoryscore(0))) & strcategoryscore(1) & Space(mintmcat - intncat) & strcategoryscore(2) & vbCrLf & vbCrLf
        Next i
        Dim intstrdisp As Integer = Len(rtxtreport.Text)
        Dim intnstr As Integer = Len(mstrdispscores)

        rtxtreport.AppendText(mstrdispscores)

        rtxtreport.Select(intstrdisp, intnstr)
        Dim myRegularFont As New Font("Courier New", 10, FontStyle.Regular)
        rtxtreport.SelectionFont = myRegularFont
    End Sub
    ''' <summary>
    ''' Returns the longest category name plus 2, as an Object because no return type is declared.
    ''' </summary>
    Private Function functionto_retcatlength()
        Dim intnamelen As Integer
        Dim mintmaxlen As Integer
        Dim strcatfields() As String
        Dim i As Integer
        For i = 0 To UBound(strcatscore) - 1
            strcatfields = Split(strcatscore(i), "#")
            intnamelen = Len(strcatfields(1))
            If intnamelen >= mintmaxlen Then
                mintmaxlen = intnamelen
            End If
        Next i
        ' A maximum of 0 (no categories) or one under 8 becomes 15. For example, names of at most
        ' 5 characters give a column of 17.
        If mintmaxlen > 0 Then
        Else
            mintmaxlen = 15
        End If
        If mintmaxlen < 8 Then
            mintmaxlen = 15
        End If
        Return mintmaxlen + 2
    End Function
    Private Sub proctochange_fontinrichtextbox()
        Dim myFont As New Font("Courier New", 10, FontStyle.Bold)
        rtxtreport.Select(rtxtreport.Text.IndexOf("Date:"), "Date:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Candidate Name:"), "Candidate Name:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Exam Number:"), "Exam Number:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Time:"), "Time:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Max Score:"), "Max Score:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Pass Score:"), "Pass Score:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Score Obtained:"), "Score Obtained:".Length)
        rtxtreport.SelectionFont = myFont
        rtxtreport.Select(rtxtreport.Text.IndexOf("Grade:"), "Grade:".Length)
        rtxtreport.SelectionFont = myFont

    End Sub
    Private Function save_image() As Boolean
        Try
            ' DrawToBitmap captures the panel as it is laid out now, so this must run after
            ' display_percentagescale.
            Using bm As New Bitmap(Panel1.Width, Panel1.Height)
                Panel1.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))
                bm.Save(IO.Path.GetFullPath(App_path() & "\percscale.png"))
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show("The percentage scale could not be saved, so the report is shown without it: " & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Bars are scaled at 3 pixels per percent.
    ''' </summary>
    Private Sub display_percentagescale(ByVal mintperobt As Short, ByVal mintpasspercentage As Integer, ByVal mstres As String)
        ' 0% pins the bar to the scale's left edge at 5 px, and 100% fills the scale width minus
        ' 15.
        If mintperobt = 0 Then
            rtxtres.Left = rtxtscale.Left
            rtxtres.Width = 5
        ElseIf mintperobt = 100 Then
            rtxtres.Width = rtxtscale.Width - 15
        Else
            ' For example, 40% gives 10 + 120 - 9 = 121 px.
            rtxtres.Width = 10 + mintperobt * 3 - 9
        End If
        ' Any text other than "Pass" or "Fail" leaves the bar's existing colour.
        If mstres = "Pass" Then
            rtxtres.BackColor = Color.Green
        ElseIf mstres = "Fail" Then
            rtxtres.BackColor = Color.FromArgb(255, 106, 106)
        End If
        ' Positions the pass marker's left edge. For example, a pass mark of 50% gives 6 + 150 - 1
        ' = 155 px.
        txtpassscale.Left = 6 + mintpasspercentage * 3 - 1
    End Sub

End Class
End Namespace
