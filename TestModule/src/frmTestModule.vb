Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Directory
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports clsRegistration.RegistrationClass
Imports System.Security.Cryptography

''' <summary>
''' Exam Engine creates controls (radio buttons, labels and buttons) dynamically based on the number of exams available on your system.
''' Exam Engine creates a table (with number of rows as per number of exams) to populate the dynamic controls.
''' Exam Engine reads the exam information from each exam folder name, writes it to a text file in the program data folder
''' and stores it in the Access database ExamDetails.mdb, which is cleared and refilled every time the list is loaded.
''' </summary>
''' <remarks></remarks>
Public Class frmTestModule

    ''' <summary>
    ''' Variable declaration
    ''' </summary>
    ''' <remarks></remarks>
    Dim NumberOfExams As Integer
    ''' <summary>
    ''' Index of the row being built. Every Create* call for one exam uses it, so a row's radio,
    ''' labels and buttons share the suffix n in their names (Rd.n, Lb.n, In.n, Del.n).
    ''' CreateControls advances it once per row, and LoadFormControls resets it to 0 before a
    ''' rebuild.
    ''' </summary>
    Dim CurrentExamNumber As Integer = 0
    ''' <summary>
    ''' The grid of exam rows placed on PanelMain. The same instance is emptied by RemoveControls
    ''' and refilled on each reload.
    ''' </summary>
    Public dynamicTable As New TableLayoutPanel
    ''' <summary>
    ''' Slot n is the radio of row n. The button handlers check it through the suffix of the clicked
    ''' button's name.
    ''' </summary>
    Dim rdoExam() As RadioButton 'controls array
    Dim LblExam() As Label
    ''' <summary>
    ''' Grown in step with the rows. CreateButtonRemove writes the same slot as CreateButton, so
    ''' after a row is built slot n holds its Remove button, while the table holds both.
    ''' </summary>
    Dim ButtonInstall() As Button
    Dim fullver As Boolean 'true for full version
    ''' <summary>
    ''' Set before this form is disposed to open another screen. FormClosing then only disposes the
    ''' form, instead of exiting or showing the registration form.
    ''' </summary>
    Dim Browse As Boolean 'to check if the user wants to browse directory to install, or without browse.
    ''' <summary>
    ''' Download address of the newer version, taken from Engine.xml by CheckExamEngineUpdates and
    ''' handed to frmDownload.
    ''' </summary>
    Dim DwLink As String = ""
    Dim helpfile As String = My.Application.Info.DirectoryPath + "\exam_engine_help.chm"

    ''' <summary>
    ''' Zero-based row of the selected exam. The menu handlers add 1 to get its SrNo in ExamInfo;
    ''' the Start and Remove handlers hold it at the SrNo only while they run, then lower it again.
    ''' </summary>
    Public radioSelectExam As Integer = 0
    ''' <summary>
    ''' Lesson counterparts of the exam grid, its counter and its selection, kept by the ...Lesson
    ''' methods in the same way.
    ''' </summary>
    Public dynamicTableLesson As New TableLayoutPanel
    Dim NumberOfLessons As Integer
    Dim CurrentLessonNumber As Integer = 0
    Dim rdoLesson() As RadioButton
    Dim LblLesson() As Label
    Dim ButtonStartLesson() As Button
    Public radioSelectLesson As Integer = 0
    ''' <summary>
    ''' Shared with frmDownload, which stores here the temporary path of the downloaded installer
    ''' for the update handler to run.
    ''' </summary>
    Public Shared DownloadedFileLink As String = ""
    ''' <summary>
    ''' Full path of the module folder ImportTest has just installed. CreateControls selects that
    ''' row after the reload; the remove handlers clear it so that the first row is selected
    ''' instead.
    ''' </summary>
    Public Shared addName As String = ""
    Public Shared addNameLesson As String = ""

    ''' <summary>
    ''' Root of everything the launcher keeps: one subfolder per module, plus ExamDetails.mdb, the
    ''' list text files and the Temp folder used by imports.
    ''' </summary>
    Private Function ProgramData_Path() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ExamEngine"
    End Function

    ''' <summary>
    ''' This function is used to check if online or not.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CheckForInternetConnection() As Boolean
        ' Counts as online only if a request to a public web site can be opened. Any exception, a
        ' timeout included, gives False. The help menu items call this before opening their online
        ' pages.
        Try
            Using client = New System.Net.WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' To Delete Db
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteDB()
        ' ExamInfo is refilled from scratch on every load, so the rows of the previous load are
        ' removed first and SrNo starts again at 1.
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Delete from ExamInfo"
        cmd = New OleDbCommand(querry, cn)
        cmd.ExecuteNonQuery()
        cn.Close()


    End Sub

    ''' <summary>
    ''' This function is reading folders names, separate them according to "_" seperator and adding in  a text file 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateExamListTextFile() As Integer
        ' DataFile.txt is rebuilt on every load from the folders now present, so modules added or
        ' deleted on disk show up in the list.
        If File.Exists(ProgramData_Path() + "\DataFile.txt") Then
            File.Delete(ProgramData_Path() + "\DataFile.txt")
        End If

        Dim directory As DirectoryInfo
        directory = New DirectoryInfo(ProgramData_Path)
        ' Only direct subfolders of ProgramData\ExamEngine are examined; deeper folders are not.
        Dim dirs() As DirectoryInfo = directory.GetDirectories("*.*")

        Dim Examid As Integer = 0


        Dim dirinfo As DirectoryInfo

        Dim fs As FileStream = New FileStream(ProgramData_Path() + "\DataFile.txt", FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(fs)
        For Each dirinfo In dirs
            Dim FileDirectory As String = ""
            FileDirectory = dirinfo.FullName + "\exam.enc"
            ' A folder counts as a module only if it holds exam.enc and its name splits on "_"
            ' into at least three parts. "Physics_Staff_Term1" gives Name Physics, Author Staff
            ' and Date Term1; any further parts are ignored.
            If File.Exists(FileDirectory) AndAlso dirinfo.Name.Split("_").Length >= 3 Then

                Examid += 1
                Try
                    ' Each module becomes four "Key# value" lines. ReadExamListTextFile completes
                    ' one record once it has matched four keys.
                    sw.WriteLine("Path# " & dirinfo.FullName)
                    ' Split again here to write the parts; the test above already guarantees that
                    ' temp(0) to temp(2) exist.
                    Dim temp() As String = dirinfo.Name.Split("_")
                    sw.WriteLine("Name# " & temp(0))
                    sw.WriteLine("Author# " & temp(1))
                    sw.WriteLine("Date# " & temp(2))

                Catch ex As Exception
                    Console.WriteLine("Error accessing")

                End Try

            End If


        Next

        ' Closing flushes the writer. ReadExamListTextFile opens the same file right after, and
        ' would otherwise read it before the buffered lines reach the disk.
        sw.Close()
        ' This count sets the number of grid rows in CreateDynamicTable.
        Return Examid
    End Function

    ''' <summary>
    ''' This function is reading lesson folders names, separate them according to "_" seperator and adding in  a text file 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateLessonListTextFile() As Integer
        ' Same scan as CreateExamListTextFile, except that a lesson folder is one holding
        ' Notes.enc and the list goes to DataFileNotes.txt.
        If File.Exists(ProgramData_Path() + "\DataFileNotes.txt") Then
            File.Delete(ProgramData_Path() + "\DataFileNotes.txt")
        End If

        Dim directory As DirectoryInfo
        directory = New DirectoryInfo(ProgramData_Path)
        Dim dirs() As DirectoryInfo = directory.GetDirectories("*.*")

        Dim Examid As Integer = 0


        Dim dirinfo As DirectoryInfo

        Dim fs As FileStream = New FileStream(ProgramData_Path() + "\DataFileNotes.txt", FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(fs)
        For Each dirinfo In dirs
            Dim FileDirectory As String = ""
            FileDirectory = dirinfo.FullName + "\Notes.enc"
            If File.Exists(FileDirectory) AndAlso dirinfo.Name.Split("_").Length >= 3 Then

                Examid += 1
                Try
                    sw.WriteLine("Path# " & dirinfo.FullName)
                    Dim temp() As String = dirinfo.Name.Split("_")
                    sw.WriteLine("Name# " & temp(0))
                    sw.WriteLine("Author# " & temp(1))
                    sw.WriteLine("Date# " & temp(2))

                Catch ex As Exception
                    Console.WriteLine("Error accessing")

                End Try

            End If


        Next

        sw.Close()
        Return Examid
    End Function

    ''' <summary>
    ''' To process string array
    ''' </summary>
    ''' <param name="line"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcessLine(ByVal line As String) As String
        ' Returns the key before the first "#": "Path# C:\..." gives "Path". A line without "#"
        ' comes back whole.
        Dim arr_line() As String

        arr_line = line.Split("#")
        Dim prop As String = arr_line(0)
        Return prop

    End Function

    ''' <summary>
    ''' Read exam list textfile, insert each exam record into DB
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadExamListTextFile()
        Dim strline As String
        Dim lineKey As String

        Dim Examid As Integer = 0
        Dim fieldsFound As Integer = 0


        ' Held across lines until the fourth key arrives. A key repeated before then overwrites
        ' its value but is still counted, so the record can be inserted with another field left
        ' empty.
        Dim examName As String = ""
        Dim examPath As String = ""
        Dim examAuthor As String = ""
        Dim examDate As String = ""

        ' Opened read-only after CreateExamListTextFile has closed its writer.
        Dim fs As FileStream = New FileStream(ProgramData_Path() + "\DataFile.txt", FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        sr.BaseStream.Seek(0, SeekOrigin.Begin)


        While sr.Peek <> -1
            strline = sr.ReadLine

            lineKey = ProcessLine(strline)
            ' InStr looks for the key only in the text before "#", so a value can never match a
            ' key. arr_line(1) keeps the leading space written after "#"; InsertRecordInDB trims
            ' the name and the path.
            If InStr(lineKey, "Name") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                examName = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            If InStr(lineKey, "Path") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                examPath = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            If InStr(lineKey, "Author") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                examAuthor = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If


            If InStr(lineKey, "Date") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                examDate = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            ' Four keys complete a record, in whatever order they come. With two modules the eight
            ' lines give SrNo 1 and 2, so SrNo is the 1-based row order that CreateControls and
            ' the handlers rely on.
            If fieldsFound = 4 Then 'Insert all field values in Database here.
                Examid = Examid + 1
                InsertRecordInDB(Examid, examName, examPath, examAuthor, examDate)
                fieldsFound = 0
            End If
        End While

        sr.Close()

    End Sub

    ''' <summary>
    ''' insert records
    ''' </summary>
    ''' <param name="Sr"></param>
    ''' <param name="ExName"></param>
    ''' <param name="ExPath"></param>
    ''' <param name="ExAuthor"></param>
    ''' <param name="ExDate"></param>
    ''' <remarks></remarks>
    Private Sub InsertRecordInDB(ByVal Sr As Integer, ByVal ExName As String, ByVal ExPath As String, ByVal ExAuthor As String, ByVal ExDate As String)
        ' OleDb binds "?" parameters by position, not by name, so the six values must follow
        ' ExamInfo's column order. CreateControls reads them back by position too: 2 is the name,
        ' 3 the path, 4 the date and 5 the author. ExamTitle and ExamName both take the first part
        ' of the folder name.
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Insert Into ExamInfo Values(?,?,?,?,?,?)"
        cmd = New OleDbCommand(querry, cn)
        cmd.Parameters.AddWithValue("@SrNo", CStr(Sr))
        cmd.Parameters.AddWithValue("@ExamTitle", ExName.Trim)
        cmd.Parameters.AddWithValue("@ExamName", ExName.Trim)
        cmd.Parameters.AddWithValue("@ExamPath", ExPath.Trim)
        cmd.Parameters.AddWithValue("@ExamDate", ExDate)
        cmd.Parameters.AddWithValue("@ExamAuthor", ExAuthor)
        cmd.ExecuteNonQuery()

        cn.Close()
    End Sub

    ''' <summary>
    ''' Function to create controls dynamically at run time
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateControls()
        'First Create Radio Button and Label
        Dim ExamId As String = ""
        Dim ExamNoName As String = ""
        Dim ExamPath As String = ""
        Dim ExamAuthor As String = ""
        Dim ExamDate As String = ""
        ' rownum and CurrentExamNumber both start at 0 and rise together, so both equal the index
        ' of the row being built.
        Dim rownum = 0

        'Get exam control information from Db. 
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Select * from ExamInfo"


        cmd = New OleDbCommand(querry, cn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        ' Rows arrive in the table's stored order. Each row gets its radio in column 0, name,
        ' author and date in columns 1 to 3, Start in column 4 and Remove in column 5.
        While dr.Read()
            ' The SrNo arrives as text and goes to CreateRadioButton, which compares it with 1.
            ExamId = dr(0)
            ExamNoName = dr(2)
            ExamPath = dr(3)
            ExamDate = dr(4)
            ExamAuthor = dr(5)
            CreateRadioButton(ExamId, rownum)
            CreateLabel(ExamNoName, rownum, 1)
            CreateLabel(ExamAuthor, rownum, 2)
            CreateLabel(ExamDate, rownum, 3)

            CreateButton(ExamPath, rownum)
            CreateButtonRemove(ExamPath, rownum)
            ' Advanced only after all six controls of the row exist, because each Create call
            ' sizes its array with this value.
            CurrentExamNumber += 1
            rownum += 1
        End While
        ' Finds the SrNo of the module just imported. addName and ExamPath are both full paths of
        ' the same folder, so they compare equal. If nothing matches, GetSr stays 0.
        Dim GetSr As Integer
        Dim cmdSr As OleDbCommand
        Dim SqlSr As String = "Select SrNo From ExamInfo where ExamPath = ?"
        cmdSr = New OleDbCommand(SqlSr, cn)
        cmdSr.Parameters.AddWithValue("@ExamPath", addName.Trim)

        Dim drSr As OleDbDataReader = cmdSr.ExecuteReader()
        While drSr.Read()
            GetSr = drSr(0)
        End While
        cn.Close()
        ' With no modules the control arrays were never created, so the method stops before
        ' indexing rdoExam.
        If rownum = 0 Then Exit Sub 'no exam to select
        ' Selection after the reload: normally the first row, or the imported module's row, where
        ' SrNo 3 gives index 2. updateRadio then highlights that row's Start button.
        If addName = "" Then
            radioSelectExam = 0
            rdoExam(radioSelectExam).Checked = True
            updateRadio()

        Else

            radioSelectExam = GetSr - 1
            rdoExam(radioSelectExam).Checked = True
            updateRadio()
        End If

    End Sub
    ''' <summary>
    ''' Since there can be any number of exams in the exam folder. We have to create number of radio controls runtime.rdoExam is a control array
    ''' so call createradio() repeatedly to create  number of radiobuttons at runtime. Set position, size of each control created.
    ''' They are created in the table control already with control name "TableControls". This control has created runtime with number of rows as number of exam
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="rownum"></param>
    ''' <remarks></remarks>
    Private Sub CreateRadioButton(ByVal str As String, ByVal rownum As Integer)

        ' ReDim Preserve grows the array to n+1 slots and keeps the radios already made.
        ReDim Preserve rdoExam(CurrentExamNumber)
        rdoExam(CurrentExamNumber) = New RadioButton
        rdoExam(CurrentExamNumber).Size = New Size(200, 30)
        rdoExam(CurrentExamNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' rdo_Clicked recovers the row by splitting this name at ".": "Rd.2" gives 2.
        rdoExam(CurrentExamNumber).Name = "Rd." & CurrentExamNumber
        rdoExam(CurrentExamNumber).Anchor = AnchorStyles.Top

        ' str is the row's SrNo, so the first exam starts checked; CreateControls still sets the
        ' final selection.
        If (CDbl(str) = 1) Then rdoExam(CurrentExamNumber).Checked = True
        ' Every radio shares rdo_Clicked, which tells the rows apart by name.
        AddHandler rdoExam(CurrentExamNumber).Click, AddressOf rdo_Clicked
        dynamicTable.Controls.Add(rdoExam(CurrentExamNumber), 0, rownum)


    End Sub

    ''' <summary>
    ''' Lesson counterpart of CreateLabel, with the same size, alignment and naming, placed in the
    ''' lesson table.
    ''' </summary>
    Private Sub CreateLabelLesson(ByVal str As String, ByVal rownum As Integer, ByVal columnnum As Integer)

        ReDim Preserve LblLesson(CurrentLessonNumber)
        LblLesson(CurrentLessonNumber) = New Label
        LblLesson(CurrentLessonNumber).Size = New Size(300, 30)
        LblLesson(CurrentLessonNumber).AutoSize = False
        LblLesson(CurrentLessonNumber).TextAlign = System.Drawing.ContentAlignment.BottomLeft
        LblLesson(CurrentLessonNumber).Text = str
        LblLesson(CurrentLessonNumber).Name = "Lb." & CurrentLessonNumber
        LblLesson(CurrentLessonNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dynamicTableLesson.Controls.Add(LblLesson(CurrentLessonNumber), columnnum, rownum)


    End Sub

    ''' <summary>
    ''' Lesson counterpart of CreateRadioButton. It is named Rd.n so that rdoLesson_Clicked can read
    ''' n, and the row with SrNo 1 starts checked.
    ''' </summary>
    Private Sub CreateRadioButtonLesson(ByVal str As String, ByVal rownum As Integer)

        ReDim Preserve rdoLesson(CurrentLessonNumber)
        rdoLesson(CurrentLessonNumber) = New RadioButton
        rdoLesson(CurrentLessonNumber).Size = New Size(200, 30)
        rdoLesson(CurrentLessonNumber).Font = New Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        rdoLesson(CurrentLessonNumber).Name = "Rd." & CurrentLessonNumber
        rdoLesson(CurrentLessonNumber).Anchor = AnchorStyles.Top

        If (CDbl(str) = 1) Then rdoLesson(CurrentLessonNumber).Checked = True
        AddHandler rdoLesson(CurrentLessonNumber).Click, AddressOf rdoLesson_Clicked
        dynamicTableLesson.Controls.Add(rdoLesson(CurrentLessonNumber), 0, rownum)
    End Sub
    ''' <summary>
    ''' Same as rdo_Clicked, for the lesson table. The name suffix becomes radioSelectLesson, and
    ''' only the matching In.n button turns orange.
    ''' </summary>
    Private Sub rdoLesson_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim str As String = ""
        str = sender.name
        Dim arr_line() As String
        arr_line = Split(Trim(str), ".")
        radioSelectLesson = arr_line(1)


        Dim ctrl As Control
        For Each ctrl In dynamicTableLesson.Controls
            If TypeOf ctrl Is Button Then
                If (ctrl.Name = "In." & radioSelectLesson) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Click Event handling for radio
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is late bound, so any control named in the form "Rd.n" works. "Rd.2" makes
        ' radioSelectExam 2 and turns "In.2" orange; every other button, Remove buttons included,
        ' returns to the default colour.
        Dim str As String = ""
        str = sender.name
        Dim arr_line() As String
        arr_line = Split(Trim(str), ".")
        radioSelectExam = arr_line(1)


        Dim ctrl As Control
        For Each ctrl In dynamicTable.Controls
            If TypeOf ctrl Is Button Then
                ' Only Start buttons are named In.n, so at most one button turns orange.
                If (ctrl.Name = "In." & radioSelectExam) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Looks up the exam's folder by SrNo in ExamDetails.mdb, then reads EnableLogin from row 1 of
    ''' AdminConfig in that module's own author_db.mdb. The Exam Configuration menu is enabled only
    ''' when the value is true; if the row is missing, ReadStat keeps False and the menu stays
    ''' disabled.
    ''' </summary>
    Private Sub EnableDisableExamConfig(ByVal ExamSelected)
        Dim ExamSel As Integer = CInt(ExamSelected)
        Dim ExamPath As String = ""
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()

        ' Here the SrNo is the 1-based ExamSelected, not a row index.
        querry = "Select ExamPath From ExamInfo where SrNo =" & ExamSel
        cmd = New OleDbCommand(querry, cn)

        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            ExamPath = dr(0)
        End While
        cn.Close()


        ' Each module keeps its own database in its folder; it is opened only for this one read.
        Dim cnExam As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ExamPath + "\author_db.mdb;Persist Security Info=True;Jet OLEDB:Database Password=Exsim01")
        Dim ReadStat As Boolean
        Dim querryExam As String
        Dim cmdExam As OleDbCommand
        cnExam.Open()
        querryExam = "Select EnableLogin From AdminConfig where [Index] =1"
        cmdExam = New OleDbCommand(querryExam, cnExam)
        Dim drExam As OleDbDataReader = cmdExam.ExecuteReader()
        While drExam.Read()
            ReadStat = drExam(0)
        End While
        cnExam.Close()

        If (ReadStat) Then

            ExamConfigurationToolStripMenuItem.Enabled = True
            ExamConfigurationToolStripMenuItem.ToolTipText = "View Exam Configuration."
        Else
            ExamConfigurationToolStripMenuItem.Enabled = False
            ExamConfigurationToolStripMenuItem.ToolTipText = "Viewing Exam Configuration by candidates is disabled by exam author."
        End If

    End Sub
    ''' <summary>
    ''' Applies the highlight for radioSelectExam after CreateControls sets the selection. Setting
    ''' Checked in code does not raise the Click that rdo_Clicked handles.
    ''' </summary>
    Private Sub updateRadio()
        Dim ctrl As Control
        For Each ctrl In dynamicTable.Controls
            If TypeOf ctrl Is Button Then
                If (ctrl.Name = "In." & radioSelectExam) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next

    End Sub
    ''' <summary>
    '''  Since there can be any number of exams in the exam folder. We have to create number of Label(exam folder name) controls runtime .LblExam is a control array
    ''' so call createLabel() repeatedly to create number of Label controls at run time. Set position, size of each control created.
    ''' They are created in the table control already with control name "TableControls". This control has created runtime with number of rows as number of exam
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="rownum"></param>
    ''' <remarks></remarks>
    Private Sub CreateLabel(ByVal str As String, ByVal rownum As Integer, ByVal columnnum As Integer)


        ' The three labels of a row share slot n and the name Lb.n, so the slot ends up holding
        ' the date label while the table keeps all three. The fixed 300 by 30 size, with AutoSize
        ' off and bottom-left text, lines the labels up with the radio in column 0.
        ReDim Preserve LblExam(CurrentExamNumber)
        LblExam(CurrentExamNumber) = New Label
        LblExam(CurrentExamNumber).Size = New Size(300, 30)
        LblExam(CurrentExamNumber).AutoSize = False
        LblExam(CurrentExamNumber).TextAlign = System.Drawing.ContentAlignment.BottomLeft
        LblExam(CurrentExamNumber).Text = str
        LblExam(CurrentExamNumber).Name = "Lb." & CurrentExamNumber
        LblExam(CurrentExamNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dynamicTable.Controls.Add(LblExam(CurrentExamNumber), columnnum, rownum)


    End Sub

    ''' <summary>
    ''' This function creates start lesson button
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="rownum"></param>
    ''' <remarks></remarks>
    Private Sub CreateButtonLesson(ByVal str As String, ByVal rownum As Integer)
        ' Lesson counterpart of CreateButton: a "View Lesson" button in column 4, named In.n for
        ' Button_Start_Lesson_Click and for the highlight.
        ReDim Preserve ButtonStartLesson(CurrentLessonNumber)
        ButtonStartLesson(CurrentLessonNumber) = New Button
        ButtonStartLesson(CurrentLessonNumber).Size = New Size(200, 30)
        ButtonStartLesson(CurrentLessonNumber).BackColor = SystemColors.Control

        ButtonStartLesson(CurrentLessonNumber).Text = "View Lesson"
        ButtonStartLesson(CurrentLessonNumber).TextAlign = ContentAlignment.MiddleCenter
        ButtonStartLesson(CurrentLessonNumber).Name = "In." & CurrentLessonNumber
        ButtonStartLesson(CurrentLessonNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))


        ButtonStartLesson(CurrentLessonNumber).Anchor = AnchorStyles.Top Or AnchorStyles.Left
        dynamicTableLesson.Controls.Add(ButtonStartLesson(CurrentLessonNumber), 4, rownum)

        ' Every lesson button shares this handler; the button's name carries its row.
        AddHandler ButtonStartLesson(CurrentLessonNumber).Click, AddressOf Button_Start_Lesson_Click
        ' Each button gets its own balloon ToolTip, shown after 0.5 s and kept for 5 s.
        Dim ToolTip1 As New ToolTip
        ToolTip1.UseFading = True
        ToolTip1.UseAnimation = True
        ToolTip1.IsBalloon = True ' Set the object as either a balloon or a regular tooltip
        ToolTip1.ShowAlways = True ' Set the ToolTip to be always visible or not

        ' Set up the ToolTip text for the Object.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ButtonStartLesson(CurrentLessonNumber), "Click to view the lesson.")

    End Sub

    ''' <summary>
    ''' This function creates start exam button
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="rownum"></param>
    ''' <remarks></remarks>
    Private Sub CreateButton(ByVal str As String, ByVal rownum As Integer)
        ' The Start button's name In.n carries its row. Button_Install_Click splits the name to
        ' find the exam, and the highlight loops compare against it.
        ReDim Preserve ButtonInstall(CurrentExamNumber)
        ButtonInstall(CurrentExamNumber) = New Button
        ButtonInstall(CurrentExamNumber).Size = New Size(200, 30)
        ButtonInstall(CurrentExamNumber).BackColor = SystemColors.Control

        ButtonInstall(CurrentExamNumber).Text = "Start Test"
        ButtonInstall(CurrentExamNumber).TextAlign = ContentAlignment.MiddleCenter
        ButtonInstall(CurrentExamNumber).Name = "In." & CurrentExamNumber
        ButtonInstall(CurrentExamNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))


        ButtonInstall(CurrentExamNumber).Anchor = AnchorStyles.Top Or AnchorStyles.Left
        ' Column 4 of the row. The header names only columns 1 to 3, so the two button columns
        ' have no heading.
        dynamicTable.Controls.Add(ButtonInstall(CurrentExamNumber), 4, rownum)

        ' Button_Install_Click is a Function. VB's relaxed delegate conversion lets it serve as a
        ' Click handler, and its return value is ignored.
        AddHandler ButtonInstall(CurrentExamNumber).Click, AddressOf Button_Install_Click
        Dim ToolTip1 As New ToolTip
        ToolTip1.UseFading = True
        ToolTip1.UseAnimation = True
        ToolTip1.IsBalloon = True ' Set the object as either a balloon or a regular tooltip
        ToolTip1.ShowAlways = True ' Set the ToolTip to be always visible or not

        ' Set up the ToolTip text for the Object.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ButtonInstall(CurrentExamNumber), "Click to start the test.")

    End Sub

    ''' <summary>
    ''' Remove button in column 5, named Del.n; its handler reads n the same way Start does. The
    ''' bundled demo module, recognised by its folder name in the path, gets a disabled button so it
    ''' cannot be removed from the grid.
    ''' </summary>
    Private Sub CreateButtonRemove(ByVal str As String, ByVal rownum As Integer)
        ReDim Preserve ButtonInstall(CurrentExamNumber)
        ButtonInstall(CurrentExamNumber) = New Button
        ButtonInstall(CurrentExamNumber).Size = New Size(200, 30)
        ButtonInstall(CurrentExamNumber).BackColor = SystemColors.Control

        ButtonInstall(CurrentExamNumber).Text = "Remove Test"
        ButtonInstall(CurrentExamNumber).TextAlign = ContentAlignment.MiddleCenter
        ButtonInstall(CurrentExamNumber).Name = "Del." & CurrentExamNumber
        ButtonInstall(CurrentExamNumber).Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))


        ButtonInstall(CurrentExamNumber).Anchor = AnchorStyles.Top Or AnchorStyles.Left
        If (str.Contains("Demo_Ellerix_06-04-21")) Then
            ButtonInstall(CurrentExamNumber).Enabled = False
        End If
        dynamicTable.Controls.Add(ButtonInstall(CurrentExamNumber), 5, rownum)

        AddHandler ButtonInstall(CurrentExamNumber).Click, AddressOf Button_Remove_Click
        Dim ToolTip1 As New ToolTip
        ToolTip1.UseFading = True
        ToolTip1.UseAnimation = True
        ToolTip1.IsBalloon = True ' Set the object as either a balloon or a regular tooltip
        ToolTip1.ShowAlways = True ' Set the ToolTip to be always visible or not

        ' Set up the ToolTip text for the Object.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.ReshowDelay = 500

        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ButtonInstall(CurrentExamNumber), "Click to remove the selected exam")
    End Sub
    ''' <summary>
    ''' View lesson button click event handling
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Function Button_Start_Lesson_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Lesson counterpart of Button_Install_Click. It finds the lesson by SrNo in NotesInfo,
        ' runs the full or demo lesson viewer with the lesson's folder name, and keeps this form
        ' hidden until the viewer exits.
        Dim srNo As String = ""
        Dim rownum As String = ""
        Dim lblName As String = ""
        Dim startFileLoc As String

        lblName = sender.name
        Dim arr_line() As String
        arr_line = Split(Trim(lblName), ".")
        rownum = arr_line(1)
        rdoLesson(rownum).Checked = True

        srNo = CDbl(rownum) + 1
        radioSelectLesson = srNo

        Dim ctrl As Control
        For Each ctrl In dynamicTableLesson.Controls
            If TypeOf ctrl Is Button Then
                If (ctrl.Name = "In." & rownum) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next
        Dim filelocation As String = ""
        Dim title As String = ""
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        ' The lesson is looked up by SrNo, which is the row plus 1.
        querry = "Select NotesPath,NotesTitle From NotesInfo where SrNo =" & srNo
        cmd = New OleDbCommand(querry, cn)

        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            filelocation = dr(0)
            title = dr(1)
        End While
        cn.Close()

        startFileLoc = ""

        Dim stringNotes() = filelocation.Split("\")
        Dim NameNotes = stringNotes(stringNotes.Length - 1)

        ' This local value only picks which viewer to start.
        Dim fullver As Boolean = Me.GetPassFileInfo
        If fullver Then
            MsgBox("Opening Lesson " & title, vbInformation, "View Lesson")
            startFileLoc = My.Application.Info.DirectoryPath & "\CBT-Laas.exe"
        Else
            MsgBox("Opening Lesson " & title, vbInformation, "View Lesson")
            startFileLoc = My.Application.Info.DirectoryPath & "\CBT-Laas-Demo.exe"
        End If

        Me.Hide()
        ShellandWait(startFileLoc, NameNotes)
        ' Back to the row index once the viewer has exited.
        radioSelectLesson = radioSelectLesson - 1
        Me.Show()
        Return True
    End Function
    ''' <summary>
    ''' Runs the clicked row's module in the exam simulator and waits for it to close.
    ''' </summary>
    Private Function Button_Install_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim srNo As String = ""
        Dim rownum As String = ""
        Dim lblName As String = ""
        Dim startFileLoc As String

        lblName = sender.name
        Dim arr_line() As String
        arr_line = Split(Trim(lblName), ".")
        ' The row comes from the button name: "In.3" gives row 3.
        rownum = arr_line(1)
        ' The radio follows the clicked button, so the selection matches the exam being started.
        rdoExam(rownum).Checked = True

        ' SrNo is 1-based and rows are 0-based, so row 3 is SrNo 4. radioSelectExam holds the SrNo
        ' until the simulator returns, and is then lowered back to the row index.
        srNo = CDbl(rownum) + 1
        radioSelectExam = srNo

        Dim ctrl As Control
        For Each ctrl In dynamicTable.Controls
            If TypeOf ctrl Is Button Then
                If (ctrl.Name = "In." & rownum) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next
        Dim examLocation As String = ""
        Dim examTitle As String = ""
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Select ExamPath,ExamTitle From ExamInfo where SrNo =" & srNo
        cmd = New OleDbCommand(querry, cn)

        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            examLocation = dr(0)
            examTitle = dr(1)
        End While
        cn.Close()

        startFileLoc = ""

        ' The simulator receives only the last segment of the path, the module's folder name, and
        ' combines it with ProgramData\ExamEngine itself. "...\ExamEngine\Physics_Staff_Term1"
        ' passes "Physics_Staff_Term1".
        Dim stringExam() = examLocation.Split("\")
        Dim nameExam = stringExam(stringExam.Length - 1)

        ' The licence is checked again on each start, so a registration made in the meantime
        ' starts the full simulator.
        Dim fullver As Boolean = Me.GetPassFileInfo
        If fullver Then
            MsgBox("Starting " & examTitle, vbInformation, "Start Test Module")
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator.exe"
        Else
            MsgBox("Starting " & examTitle, vbInformation, "Start Test Module")
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator-Demo.exe"
        End If

        ' Hidden rather than closed, so the form keeps its state. ShellandWait blocks this thread
        ' until the simulator exits, and then the form reappears.
        Me.Hide()
        ShellandWait(startFileLoc, nameExam)

        radioSelectExam = radioSelectExam - 1
        Me.Show()
        Return True
    End Function
    ''' <summary>
    ''' Full version only when PassFile.enc exists under the user folder and the registration
    ''' library accepts this computer's id for the ProgramData path and the install folder's drive
    ''' letter ("C" for an install under C:\). Inside this function the field is only ever set to
    ''' True; frmTestModule_Load stores the returned value itself.
    ''' </summary>
    Private Function GetPassFileInfo() As Boolean
        Dim Pass As Object = ProgramData_Path() + "\user\PassFile.enc"
        If File.Exists(Pass) Then
            Dim Prodid As String = Reg.GetProdID
            Dim PID As String = Reg.GetPID
            Dim Ap As String = My.Application.Info.DirectoryPath
            Dim Fir As String = Ap.Substring(0, 1)
            Dim idReg As Boolean
            idReg = False
            Dim regClass As New clsRegistration.RegistrationClass
            idReg = regClass.IsMainValid(PID, ProgramData_Path(), Fir)
            If idReg Then
                fullver = True
                Return True
            Else

                Return False
            End If

        Else

            Return False
        End If

    End Function
    ''' <summary>
    ''' Starts the simulator with two arguments, the quoted folder name and a mode word, e.g.
    ''' "Physics_Staff_Term1" examconf. The simulator's Main reads them as args(0) and args(1). The
    ''' quotes keep a folder name that contains spaces as a single argument.
    ''' </summary>
    Sub ShellandWaitMenu(ByVal ProcessPath As String, ByVal FolderName As String, ByVal res As String)
        Try
            Dim myprocess As New Process()

            myprocess.StartInfo.FileName = ProcessPath

            Dim arguments As String = """" + FolderName + """ " + res
            myprocess.StartInfo.Arguments = arguments

            myprocess.StartInfo.UseShellExecute = True
            myprocess.Start()
            ' Lets pending window messages run once before WaitForExit blocks the UI thread for
            ' the whole run of the child process.
            Application.DoEvents()
            myprocess.WaitForExit()
            myprocess.Close()
        Catch

            ' Any failure to start, such as a missing executable, only shows this message; the
            ' caller then shows its form again.
            System.Windows.Forms.MessageBox.Show("Could not start process ", "Error")

        End Try
    End Sub
    ''' <summary>
    ''' One quoted argument, the folder name. With no mode word, the simulator opens its mode
    ''' screen.
    ''' </summary>
    Sub ShellandWait(ByVal ProcessPath As String, ByVal FolderName As String)
        Try
            Dim myprocess As New Process()

            myprocess.StartInfo.FileName = ProcessPath


            myprocess.StartInfo.Arguments = """" + FolderName + """"

            myprocess.StartInfo.UseShellExecute = True
            myprocess.Start()
            Application.DoEvents()
            myprocess.WaitForExit()
            myprocess.Close()
        Catch

            System.Windows.Forms.MessageBox.Show("Could not start process ", "Error")

        End Try
    End Sub
    ''' <summary>
    ''' No arguments: the author module is started as it is and waited for.
    ''' </summary>
    Sub ShellandWaitAuth(ByVal ProcessPath As String)
        Try
            Dim myprocess As New Process()

            myprocess.StartInfo.FileName = ProcessPath


            myprocess.StartInfo.UseShellExecute = True
            myprocess.Start()
            Application.DoEvents()
            myprocess.WaitForExit()
            myprocess.Close()
        Catch

            System.Windows.Forms.MessageBox.Show("Could not start process ", "Error")

        End Try
    End Sub
    ''' <summary>
    ''' Clears addName first, so the reload selects the first row rather than the removed module.
    ''' </summary>
    Private Function Button_Remove_Click(ByVal sender As Object, ByVal e As EventArgs)
        addName = ""
        Dim srNo As String = ""
        Dim rownum As String = ""
        Dim lblName As String = ""

        lblName = sender.name
        Dim arr_line() As String
        arr_line = Split(Trim(lblName), ".")
        rownum = arr_line(1)
        rdoExam(rownum).Checked = True

        ' SrNo of the row: "Del.0" gives 1.
        srNo = CDbl(rownum) + 1
        radioSelectExam = srNo

        Dim ctrl As Control
        For Each ctrl In dynamicTable.Controls
            If TypeOf ctrl Is Button Then
                ' Remove buttons are named Del.n, so the highlight goes to the Start button of the
                ' same row.
                If (ctrl.Name = "In." & rownum) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next

        Dim examLocation As String = ""
        Dim examTitle As String = ""
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Select ExamPath,ExamTitle From ExamInfo where SrNo =" & srNo
        cmd = New OleDbCommand(querry, cn)

        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            examLocation = dr(0)
            examTitle = dr(1)
        End While
        cn.Close()
        Dim msgresult As New MsgBoxResult
        msgresult = MsgBox("All file for the test module will be removed premanently. Do you want to remove" & examTitle & "? ", MsgBoxStyle.OkCancel, "Remove Test Module")
        ' Lowered back to the row index before the answer is checked, so both OK and Cancel leave
        ' the selection as a row index.
        radioSelectExam = radioSelectExam - 1
        If msgresult = MsgBoxResult.Ok Then
            Try
                ' Reports and results are removed before the folder itself. A locked file raises
                ' an exception, which is reported below, and the list is then not reloaded.
                If Directory.Exists(examLocation & "\Reports") Then Directory.Delete(examLocation & "\Reports", True)
                If Directory.Exists(examLocation & "\results") Then Directory.Delete(examLocation & "\results", True)
                Directory.Delete(examLocation, True)
                MsgBox("Test module removed successfully", MsgBoxStyle.Information, "Remove Test Module")
                ' After a successful delete the grid is rebuilt; with addName empty, the first row
                ' is selected.
                RemoveControls()
                LoadFormControls()
            Catch ex As Exception
                MsgBox("Some Files of the test modules are locked, please restart Exam Engine to delete the Test Module.")
            End Try


        End If

        Return True
    End Function
    ''' <summary>
    ''' Works from the last control to the first, because each Remove shifts the indexes of the
    ''' controls after it. Dispose releases each control's window.
    ''' </summary>
    Private Sub RemoveControls()
        Dim c As Integer = dynamicTable.Controls.Count - 1
        For i As Integer = c To 0 Step -1
            Dim ctrl As Control = dynamicTable.Controls(i)
            dynamicTable.Controls.Remove(ctrl)
            ctrl.Dispose()
        Next


    End Sub
    ''' <summary>
    ''' Same removal, for the lesson table.
    ''' </summary>
    Private Sub RemoveControlsLesson()
        Dim c As Integer = dynamicTableLesson.Controls.Count - 1
        For i As Integer = c To 0 Step -1
            Dim ctrl As Control = dynamicTableLesson.Controls(i)
            dynamicTableLesson.Controls.Remove(ctrl)
            ctrl.Dispose()
        Next


    End Sub
    ''' <summary>
    ''' Lesson counterpart of updateRadio, highlighting In.n for radioSelectLesson.
    ''' </summary>
    Private Sub updateRadioLesson()
        Dim ctrl As Control
        For Each ctrl In dynamicTableLesson.Controls
            If TypeOf ctrl Is Button Then
                If (ctrl.Name = "In." & radioSelectLesson) Then
                    ctrl.BackColor = Color.Orange

                Else
                    ctrl.BackColor = SystemColors.Control
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same parsing as ReadExamListTextFile, applied to DataFileNotes.txt. Each four-key record
    ''' becomes one NotesInfo row, with SrNo counted from 1.
    ''' </summary>
    Private Sub ReadNotesListTextFile()
        Dim strline As String
        Dim lineKey As String

        Dim Examid As Integer = 0
        Dim fieldsFound As Integer = 0


        Dim lessonName As String = ""
        Dim lessonPath As String = ""
        Dim lessonAuthor As String = ""
        Dim lessonDate As String = ""

        Dim fs As FileStream = New FileStream(ProgramData_Path() + "\DataFileNotes.txt", FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        sr.BaseStream.Seek(0, SeekOrigin.Begin)


        While sr.Peek <> -1
            strline = sr.ReadLine

            lineKey = ProcessLine(strline)
            If InStr(lineKey, "Name") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                lessonName = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            If InStr(lineKey, "Path") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                lessonPath = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            If InStr(lineKey, "Author") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                lessonAuthor = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If


            If InStr(lineKey, "Date") <> 0 Then
                Dim arr_line() As String
                arr_line = strline.Split("#")
                lessonDate = arr_line(1)
                fieldsFound = fieldsFound + 1
            End If
            If fieldsFound = 4 Then 'Insert all field values in Database here.
                Examid = Examid + 1
                InsertRecordInDBForLesson(Examid, lessonName, lessonPath, lessonAuthor, lessonDate)
                fieldsFound = 0
            End If
        End While

        sr.Close()

    End Sub

    ''' <summary>
    ''' insert records
    ''' </summary>
    ''' <param name="Sr"></param>
    ''' <param name="ExName"></param>
    ''' <param name="ExPath"></param>
    ''' <param name="ExAuthor"></param>
    ''' <param name="ExDate"></param>
    ''' <remarks></remarks>
    Private Sub InsertRecordInDBForLesson(ByVal Sr As Integer, ByVal ExName As String, ByVal ExPath As String, ByVal ExAuthor As String, ByVal ExDate As String)
        ' Same positional parameter layout as InsertRecordInDB, written to NotesInfo.
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Insert Into NotesInfo Values(?,?,?,?,?,?)"
        cmd = New OleDbCommand(querry, cn)
        cmd.Parameters.AddWithValue("@SrNo", CStr(Sr))
        cmd.Parameters.AddWithValue("@NotesTitle", ExName.Trim)
        cmd.Parameters.AddWithValue("@NotesName", ExName.Trim)
        cmd.Parameters.AddWithValue("@NotesPath", ExPath.Trim)
        cmd.Parameters.AddWithValue("@NotesDate", ExDate)
        cmd.Parameters.AddWithValue("@NotesAuthor", ExAuthor)
        cmd.ExecuteNonQuery()

        cn.Close()
    End Sub
    ''' <summary>
    ''' Empties NotesInfo; the lesson counterpart of DeleteDB.
    ''' </summary>
    Private Sub DeleteDBLessons()
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querry As String
        Dim cmd As OleDbCommand
        cn.Open()
        querry = "Delete from NotesInfo"
        cmd = New OleDbCommand(querry, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
    End Sub
    ''' <summary>
    ''' The order is required. Reset the row counter, empty ExamInfo, rebuild DataFile.txt and get
    ''' the count, make the header and the grid rows, fill ExamInfo from the file, then build the
    ''' controls from ExamInfo. Callers whose grid already has rows run RemoveControls first.
    ''' </summary>
    Private Sub LoadFormControls()
        CurrentExamNumber = 0
        DeleteDB()
        NumberOfExams = 0
        NumberOfExams = CreateExamListTextFile()
        AdjustTablepanel2()
        CreateDynamicTable(NumberOfExams)
        ReadExamListTextFile()
        CreateControls()
    End Sub

    ''' <summary>
    ''' Load banner, version, installed exams and check for updates
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTestModule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A custom banner saved by the logo menus takes precedence over the default banner.png.
        If (File.Exists(My.Application.Info.DirectoryPath + "\custombanner.png")) Then
            PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\custombanner.png")
        Else
            PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\banner.png")
        End If

        ' Fixed label text. CheckExamEngineUpdates compares the assembly version, not this text.
        lblVersion.Text = "Version : 3.3.0"
        lblcopyright.Text = "Copyright © LannoZos.com"
        LoadFormControls()


        ' Read after the list is loaded. The exit, close and FormClosing paths decide by this
        ' field.
        fullver = Me.GetPassFileInfo

        Dim updateAvailable As Boolean = False
        ' Runs on every start. With a network, Engine.xml is downloaded before the form first
        ' appears; a newer version only relabels the menu item, and the download itself starts
        ' from CheckForUpdatesToolStripMenuItem_Click.
        updateAvailable = Me.CheckExamEngineUpdates()

        Dim myClsSettings As New DllManualSettings.ClsSettings
        Dim myResult = myClsSettings.ChangeSettings()

        If updateAvailable Then
            CheckForUpdatesToolStripMenuItem.Text = "New Version Available!"

        End If

    End Sub

    ''' <summary>
    ''' Header table on Panel2 showing the column headings (exam name, author, date created) at run time.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AdjustTablepanel2()
        ' Removes the header left by an earlier load, found by its name, so reloads do not stack
        ' headers.
        Panel2.Controls.RemoveByKey("TableControls1")
        Dim headerTable As New TableLayoutPanel
        headerTable.Location = New Point(30, 150)
        headerTable.Name = "TableControls1"
        headerTable.ColumnCount = 6
        headerTable.RowCount = 1
        headerTable.Dock = DockStyle.Fill
        ' Same six percent widths as the grid in CreateDynamicTable, so each heading sits over its
        ' column of the rows.
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 6))
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 65))
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 35))
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))
        headerTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))

        ' One 40-pixel row, the same height as each grid row.
        headerTable.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))

        Dim lblExamName As New Label()
        lblExamName.Text = "Exam Name"
        lblExamName.AutoSize = True
        lblExamName.Anchor = AnchorStyles.Left
        lblExamName.Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Headings go in columns 1 to 3, over the name, author and date labels. The radio column 0
        ' and the button columns 4 and 5 have none.
        headerTable.Controls.Add(lblExamName, 1, 0)

        Dim lblExamAuth As New Label()
        lblExamAuth.Text = "Exam Author"
        lblExamAuth.AutoSize = True
        lblExamAuth.Anchor = AnchorStyles.Left
        lblExamAuth.Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        headerTable.Controls.Add(lblExamAuth, 2, 0)

        Dim lblExamDate As New Label()
        lblExamDate.Text = "Date Created"
        lblExamDate.AutoSize = True
        lblExamDate.Anchor = AnchorStyles.Left
        lblExamDate.Font = New Font("Book Antiqua", 11.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        headerTable.Controls.Add(lblExamDate, 3, 0)

        Panel2.Controls.Add(headerTable)

    End Sub
    ''' <summary>
    ''' Creates the table on PanelMain that holds the runtime controls, with one row per exam.
    ''' CreateControls calls CreateLabel and CreateRadioButton to fill it.
    ''' </summary>
    ''' <param name="ExNum"></param>
    ''' <remarks></remarks>
    Private Sub CreateDynamicTable(ByVal ExNum As String)
        ' ExNum arrives as text and is converted. The loop runs 0 To ExNum, so it adds ExNum + 1
        ' row styles of 40 pixels: 3 modules give 4.
        dynamicTable.Location = New Point(30, 150)
        dynamicTable.Name = "TableControls"
        dynamicTable.AutoScroll = True
        dynamicTable.ColumnCount = 6
        dynamicTable.RowCount = ExNum
        dynamicTable.Dock = DockStyle.Fill
        ' The same table is reused on every reload, so its styles are cleared first; otherwise
        ' extra columns and rows would build up.
        dynamicTable.ColumnStyles.Clear()
        dynamicTable.RowStyles.Clear()
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 6))
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 65))
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 35))
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))
        dynamicTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 28))
        Dim counter As Integer = 0

        For counter = 0 To CInt(ExNum)
            dynamicTable.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))

        Next
        PanelMain.Controls.Add(dynamicTable)

    End Sub

    ''' <summary>
    ''' Exit Application button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        ' A licensed copy exits the program. Otherwise the registration form opens and this form
        ' is disposed.
        If fullver Then
            Application.Exit()
        Else
            Dim regForm As New Reg
            regForm.Show()
            Me.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Import test module (local) button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdImportTest_Click(sender As Object, e As EventArgs) Handles cmdImportTest.Click
        ' No file argument, so ImportTest asks for one with a file dialog.
        ImportTest()

    End Sub

    ''' <summary>
    ''' Form closing: exit, or show the registration form for the trial version
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTestModule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Browse tells whether this form is being closed to open another launcher screen; in that
        ' case it is only disposed, because exiting would also close that screen. Otherwise a
        ' licensed copy exits and a trial shows the registration form.
        If fullver Then
            If Browse Then
                Me.Dispose()
            Else
                Application.Exit()
            End If

        Else
            If Browse Then
                Me.Dispose()
            Else
                Dim regForm As New Reg
                regForm.Show()
                Me.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Import a test module from a local .auth file
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ImportTest(Optional ByVal authFile As String = "")
        ' The .auth file is a zip archive of one module. When authFile is given, as
        ' frmDownloadTest does, the dialog is skipped and that file is used.
        Dim openfileDialog1 As New OpenFileDialog
        openfileDialog1.Filter = "Author Files|*.auth"
        openfileDialog1.Title = "Select a author File"
        openfileDialog1.FileName = authFile
        If authFile <> "" OrElse openfileDialog1.ShowDialog = DialogResult.OK Then

            If openfileDialog1.FileName <> "" Then

                ' Temp is deleted and recreated, so files left by an earlier import cannot mix in.
                Dim tempdir As String = ProgramData_Path() + "\Temp"
                If (Directory.Exists(tempdir)) Then
                    Directory.Delete(tempdir, True)
                End If
                Directory.CreateDirectory(tempdir)
                ' The name before the first "." becomes the extract folder:
                ' "C:\dl\Physics.v2.auth" gives "Physics".
                Dim pos As Integer = openfileDialog1.FileName.Trim.LastIndexOfAny({"\"c, "/"c})
                Dim newName As String = openfileDialog1.FileName.Substring(pos + 1, openfileDialog1.FileName.Length() - pos - 1)
                Dim stringFolder() = newName.Split(".")
                Dim folderName = stringFolder(0)

                Dim stringFolder2() = folderName.Split("\")
                Dim authName = stringFolder2(stringFolder2.Length - 1)

                Dim zipFileLoc As String = ProgramData_Path() + "\Temp" + "\" + authName + ".zip"
                Dim newDir As String = ProgramData_Path() + "\Temp" + "\" + authName
                ' Copied with a .zip extension and unpacked with System.IO.Compression.ZipFile.
                ' The fresh Temp folder means no extracted file already exists there, a case in
                ' which ZipFile would throw.
                File.Copy(openfileDialog1.FileName.Trim, zipFileLoc.Trim)
                System.IO.Compression.ZipFile.ExtractToDirectory(zipFileLoc.Trim, newDir)
                ' An archive without exam.enc at its top level is refused as not being a test
                ' module.
                If File.Exists(newDir + "\exam.enc") Then

                    Dim examEncText As String = System.IO.File.ReadAllText(newDir + "\exam.enc")

                    ' The install folder name is the text of exam.enc up to its last "_", so
                    ' "A_B_C_D" gives "A_B_C". The folder is placed under ProgramData\ExamEngine.
                    Dim lastUnderscore As Integer = examEncText.Trim.LastIndexOf("_")

                    Dim moduleFolderName As String = (examEncText.Substring(0, lastUnderscore))
                    Dim directoryName As String = ProgramData_Path() + "\" + moduleFolderName.Trim
                    ' A name that resolves outside ProgramData\ExamEngine, such as one containing
                    ' "..\", or to that folder itself, is refused, and Temp is removed.
                    If Not IsInsideProgramData(directoryName) Then
                        MsgBox("Please select .auth file for test module.", MsgBoxStyle.Information, "Add Test Module")
                        If (Directory.Exists(tempdir)) Then
                            Directory.Delete(tempdir, True)
                        End If
                        Exit Sub
                    End If
                    ' Stored as a full path, so CreateControls can match it against ExamPath after
                    ' the reload.
                    addName = IO.Path.GetFullPath(directoryName)
                    If (Directory.Exists(directoryName)) Then
                        Dim strmsg As New MsgBoxResult
                        ' Replacing wipes the whole module folder, Reports and results included,
                        ' before the new files are copied.
                        strmsg = MsgBox("Exam already exists. Do you want to replace the exam? All previous results will be lost.", vbOKCancel, "Replace Exam")
                        If strmsg = MsgBoxResult.Ok Then
                            Try
                                If Directory.Exists(directoryName + "\Reports") Then Directory.Delete(directoryName + "\Reports", True)
                                If Directory.Exists(directoryName + "\results") Then Directory.Delete(directoryName + "\results", True)
                                Directory.Delete(directoryName, True)
                                Directory.CreateDirectory(directoryName)
                                Dim d = New DirectoryInfo(newDir)
                                ' GetFiles is not recursive: only the files at the top of the
                                ' extracted folder are copied. Reports and results are then
                                ' recreated empty.
                                Dim Files As FileInfo() = d.GetFiles()
                                Dim file As FileInfo

                                For Each file In Files
                                    file.CopyTo(directoryName + "\" + file.Name)

                                Next
                                Directory.CreateDirectory(directoryName + "\Reports")
                                Directory.CreateDirectory(directoryName + "\results")
                            Catch ex As Exception
                                ' A locked file stops the replacement; Temp is removed and the
                                ' list is not reloaded.
                                MsgBox("Some Files of the test modules are locked, please restart Exam Engine to replace the Test Module.")
                                If (Directory.Exists(tempdir)) Then
                                    Directory.Delete(tempdir, True)
                                End If
                                Exit Sub
                            End Try
                        Else
                            ' Cancel leaves the installed module untouched and removes the .zip
                            ' and Temp.
                            MsgBox("Exam replacing cancelled", MsgBoxStyle.Information, "Exam Already Exists")
                            If (File.Exists(zipFileLoc.Trim)) Then
                                File.Delete(zipFileLoc)
                            End If
                            If (Directory.Exists(tempdir)) Then
                                Directory.Delete(tempdir, True)
                            End If
                            Exit Sub
                        End If

                    Else
                        ' New module: the folder is created, the top-level files are copied and
                        ' empty Reports and results folders are added, as in the replace branch.
                        Directory.CreateDirectory(directoryName)
                        Dim d = New DirectoryInfo(newDir)
                        Dim Files As FileInfo() = d.GetFiles()
                        Dim file As FileInfo

                        For Each file In Files
                            file.CopyTo(directoryName + "\" + file.Name)

                        Next
                        Directory.CreateDirectory(directoryName + "\Reports")
                        Directory.CreateDirectory(directoryName + "\results")


                    End If
                    ' Cleanup comes before the reload, so Temp is gone even if the reload fails.
                    If (File.Exists(zipFileLoc.Trim)) Then
                        File.Delete(zipFileLoc)
                    End If
                    If (Directory.Exists(tempdir)) Then
                        Directory.Delete(tempdir, True)
                    End If
                    ' The reload rebuilds the grid and selects the new module through addName.
                    MsgBox("Test module added successfully.", MsgBoxStyle.Information, "Add Test Module")
                    RemoveControls()
                    LoadFormControls()
                Else
                    ' Temp and the .zip stay in place until the next import clears Temp at its
                    ' start.
                    MsgBox("Please select .auth file for test module.", MsgBoxStyle.Information, "Add Test Module")
                End If

            End If
        Else
            ' Reached only when no file was passed in and the dialog was cancelled.
            MsgBox("Add test module operation cancelled.", MsgBoxStyle.Information, "Add Test Module")
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' The base gets a trailing separator, so a sibling such as ...\ExamEngineOld fails the prefix
    ''' test. The target loses its own trailing separator, so the base folder itself fails as well.
    ''' "...\ExamEngine\..\Other" normalises to "...\Other" and gives False. A path GetFullPath
    ''' cannot parse also gives False.
    ''' </summary>
    Private Function IsInsideProgramData(ByVal target As String) As Boolean
        Try
            Dim baseDir As String = System.IO.Path.GetFullPath(ProgramData_Path()).TrimEnd("\"c) + System.IO.Path.DirectorySeparatorChar
            Dim fullTarget As String = System.IO.Path.GetFullPath(target).TrimEnd("\"c)
            Return fullTarget.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function
    Public Function GetImageFilter() As String
        Dim allExtensions As New System.Text.StringBuilder()
        Dim tempStr As String = ""
        ' Builds an OpenFileDialog filter from the installed GDI+ encoders: first "All Images"
        ' with every pattern joined by ";", then one entry per encoder, then "All Files".
        Dim imageEncoders() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders
        Dim lookupTable As New System.Collections.Generic.Dictionary(Of String, String)

        For Each encoder As ImageCodecInfo In imageEncoders
            'added a list of extensions here so that all extensions can be added at once
            allExtensions.Append(tempStr)
            ' FilenameExtension is already a ";"-separated list of patterns for that codec, so it
            ' is appended as it is.
            allExtensions.Append(encoder.FilenameExtension)
            tempStr = ";"
            'build a table of extensions along with a description for that extension
            lookupTable.Add(String.Format("{0} Files: ({1})", encoder.FormatDescription, encoder.FilenameExtension), encoder.FilenameExtension)
        Next
        Dim allImages As New System.Text.StringBuilder()
        If allExtensions.Length > 0 Then
            allImages.AppendFormat("{0}|{1}", "All Images", allExtensions.ToString())
        End If
        lookupTable.Add("All Files", "*.*")
        For Each item As System.Collections.Generic.KeyValuePair(Of String, String) In lookupTable
            allImages.AppendFormat("|{0}|{1}", item.Key, item.Value)
        Next
        ' The result alternates display text and pattern, "All Images|pats|Label|pats|...|All
        ' Files|*.*", which is the form OpenFileDialog.Filter expects.
        Return allImages.ToString
    End Function
    ''' <summary>
    ''' Stretches the image to exactly the given size, without keeping its aspect ratio. The caller
    ''' owns and disposes both images.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal image As Image, ByVal size As Size) As Image
        Dim targetWidth As Integer = size.Width
        Dim targetHeight As Integer = size.Height

        Dim target As Image = New Bitmap(targetWidth, targetHeight)


        Using g As Graphics = Graphics.FromImage(target)

            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(image, 0, 0, targetWidth, targetHeight)
        End Using
        Return target
    End Function



    ''' <summary>
    ''' Opens the online help page in the default browser, but only after the connection check
    ''' succeeds.
    ''' </summary>
    Private Sub ViewHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewHelpToolStripMenuItem.Click
        If CheckForInternetConnection() Then
            Dim helppath As String = "https://www.lannozos.example/products/cbt-exam-engine-with-author-help/exam-engine-screen.htm"
            System.Diagnostics.Process.Start(helppath)
        Else
            MessageBox.Show("Please check your Internet connection", "No Internet Connection")
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim aboutForm As New About
        aboutForm.ShowDialog()
    End Sub

    Public Function GetFile(ByVal url As String, ByVal newFile As String) As Boolean
        ' Sets TLS 1.2 for the whole process, not only for this request.
        System.Net.ServicePointManager.SecurityProtocol =
                   System.Net.SecurityProtocolType.Tls12
        Dim Request As System.Net.HttpWebRequest
        Request = System.Net.WebRequest.Create(url)
        '== Ready to try to download the file.
        Try
            ' Any failure, an HTTP error status included, is caught and returns False.
            Dim Response As System.Net.HttpWebResponse = Request.GetResponse
            Dim Stream As IO.Stream = Response.GetResponseStream()
            'Declaring the buffer
            Dim buffer(1000000) As Byte
            '== Anticipating the total length of the download
            Dim BytesFree As Integer = buffer.Length
            Dim BytesDownloaded As Integer = 0
            '== Do a Loop until the file has been totally downloaded
            Do While BytesFree > 0
                Dim amountDownloaded As Integer =
                     Stream.Read(buffer, BytesDownloaded, BytesFree)
                '== If the amount downloaded is = 0, then the file has finished being downloaded. 
                ' breaks out of the do loop
                If amountDownloaded = 0 Then
                    Exit Do
                End If
                BytesDownloaded += amountDownloaded
                BytesFree -= amountDownloaded
            Loop
            ' OpenOrCreate does not truncate an existing file, which is why CheckExamEngineUpdates
            ' and BrowseTestModulesToolStripMenuItem_Click delete their target first.
            Dim fs As New IO.FileStream(newFile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
            fs.Write(buffer, 0, BytesDownloaded)
            Stream.Close()
            fs.Close()
            Return True
        Catch exp As Exception
            Return False
        End Try

    End Function
    Private Function CheckExamEngineUpdates() As Boolean
        ' Each check reads only the copy it has just downloaded, so an older Engine.xml is removed
        ' first.
        Dim Latest As String = ProgramData_Path() + "\Engine.xml"
        If File.Exists(Latest) Then
            File.Delete(Latest)
        End If
        Dim url As String = "https://dalnofen.example/CBTUpdates/Engine.xml"
        Dim version As String = ""
        Dim myversion As String
        myversion = My.Application.Info.Version.ToString
        Try

            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
                Dim downloaded As Boolean = False
                System.Net.ServicePointManager.SecurityProtocol =
                       System.Net.SecurityProtocolType.Tls12
                downloaded = GetFile(url, Latest)
                If downloaded Then
                    Dim xmlDoc As New System.Xml.XmlDocument()
                    ' With no resolver, external DTDs and entities in the downloaded file are not
                    ' fetched.
                    xmlDoc.XmlResolver = Nothing

                    xmlDoc.Load(Latest)
                    Dim xmlnode As Xml.XmlNodeList

                    ' Selects the root element when it is named Engine. Its child 0 is the version
                    ' and child 2 the download address; if several matched, the last would win.
                    xmlnode = xmlDoc.SelectNodes("Engine")
                    For Each node As Xml.XmlNode In xmlnode
                        version = node.ChildNodes.Item(0).InnerText
                        DwLink = (node.ChildNodes.Item(2).InnerText)

                    Next
                    If File.Exists(Latest) Then
                        File.Delete(Latest)
                    End If
                Else
                    Return False 'the update file could not be downloaded
                End If

                Dim SoftwareVer As String = ""
                Dim AppVer As String = ""

                Dim latestParts() As String
                Dim appParts() As String
                ' Both versions need at least four dot-separated parts. With fewer, or with no
                ' Engine node, indexing the parts throws, and the Catch shows the message and
                ' returns False.
                latestParts = Split(Trim(version), ".")
                appParts = Split(Trim(myversion), ".")
                ' Only the first four parts are joined, so "3.4.0.0.1" is compared as 3.4.0.0.
                SoftwareVer = Trim(latestParts(0)) + "." + Trim(latestParts(1)) + "." + Trim(latestParts(2)) + "." + Trim(latestParts(3))
                AppVer = Trim(appParts(0)) + "." + Trim(appParts(1)) + "." + Trim(appParts(2)) + "." + Trim(appParts(3))
                If New Version(SoftwareVer) > New Version(AppVer) Then 'compared part by part as numbers
                    'There is an update available
                    Return True
                Else
                    Return False
                End If


            Else
                Return False
            End If

        Catch exp As Exception
            MsgBox(exp.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same check as at start-up, but this time the user gets an answer either way.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim updateAvailable As Boolean = False
        updateAvailable = Me.CheckExamEngineUpdates()
        If updateAvailable Then
            Dim StrMsg As New MsgBoxResult
            StrMsg = MsgBox("New version of CBT Exam Engine is available.Do you want to update now?", MsgBoxStyle.YesNo, "Updates Available")
            If StrMsg = MsgBoxResult.Yes Then
                ' frmDownload is the default form instance. url must be set before ShowDialog,
                ' because the form's Shown handler starts the download from it. After the dialog
                ' closes, DwCancel is true after a cancel or an error.
                frmDownload.url = Trim(Me.DwLink)
                frmDownload.ShowDialog()
                ' Hidden after the dialog closes; the form shows again only after a cancel.
                Me.Hide()
                If frmDownload.DwCancel Then
                    MsgBox("Download cancelled by user", MsgBoxStyle.Information, "Download Updates Cancelled")
                    Me.Show()
                Else
                    MsgBox("Closing the CBT Software-Exam Engine for updation" & DownloadedFileLink, MsgBoxStyle.Information, "Closing Application")
                    ' Runs the downloaded file and waits for it to end; End then stops this
                    ' program at once.
                    ShellandWait(Trim(DownloadedFileLink))
                    End

                End If

            End If
        Else
            MsgBox("You have latest CBT Exam Engine", vbInformation, "Check For Updates")
        End If

    End Sub
    ''' <summary>
    ''' Single-argument overload, used for the downloaded installer; it passes no arguments.
    ''' </summary>
    Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim myprocess As New Process()

            myprocess.StartInfo.FileName = ProcessPath

            myprocess.Start()
            Application.DoEvents()
            myprocess.WaitForExit()
            myprocess.Close()
        Catch

            System.Windows.Forms.MessageBox.Show("Could not start process ", "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Flow chart page, behind the same connection check as the help page.
    ''' </summary>
    Private Sub FlowChartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlowChartToolStripMenuItem.Click
        If CheckForInternetConnection() Then
            Dim helppath As String = "https://www.lannozos.example/products/cbt-exam-engine-with-author-help/exam-engine-product-flowchart.htm#examengine"
            System.Diagnostics.Process.Start(helppath)
        Else
            MessageBox.Show("Please check your Internet connection", "No Internet Connection")
        End If
    End Sub

    ''' <summary>
    ''' Shows the EULA form modally.
    ''' </summary>
    Private Sub DisclaimerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisclaimerToolStripMenuItem.Click
        Dim eula As New EULA
        eula.ShowDialog()
    End Sub

    Private Sub VersionHistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersionHistoryToolStripMenuItem.Click
        If CheckForInternetConnection() Then
            Dim helppath As String = "https://www.lannozos.example/products/cbt-exam-engine-with-author-help/exam-engine-product-checklist.htm"
            System.Diagnostics.Process.Start(helppath)
        Else
            MessageBox.Show("Please check your Internet connection", "No Internet Connection")
        End If
    End Sub

    ''' <summary>
    ''' Opens the simulator for the selected row with the mode word "examconf", so it starts on its
    ''' exam configuration screen.
    ''' </summary>
    Private Sub ExamConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExamConfigurationToolStripMenuItem.Click
        Dim idx As Integer = radioSelectExam + 1
        Dim Path As String = ""
        Dim cnpath As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querrypath As String
        Dim cmdpath As OleDbCommand
        cnpath.Open()

        querrypath = "Select ExamPath From ExamInfo where SrNo =" & idx
        cmdpath = New OleDbCommand(querrypath, cnpath)

        Dim drpath As OleDbDataReader = cmdpath.ExecuteReader()
        While drpath.Read()
            Path = drpath(0)
        End While
        cnpath.Close()


        Dim startFileLoc As String = ""
        ' The last path segment is the module's folder name, as in Button_Install_Click.
        Dim stringExam() = Path.Split("\")
        Dim nameExam = stringExam(stringExam.Length - 1)

        Dim fullver As Boolean = Me.GetPassFileInfo
        If fullver Then
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator.exe"
        Else
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator-Demo.exe"
        End If

        Me.Hide()
        ShellandWaitMenu(startFileLoc, nameExam, "examconf")

        Me.Show()
    End Sub

    ''' <summary>
    ''' Same as the local import button.
    ''' </summary>
    Private Sub AddToolStripMenuItem_Click(sender As Object, e As EventArgs)

        ImportTest()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Same choice as cmdExit_Click.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If fullver Then
            Application.Exit()
        Else
            Dim regForm As New Reg
            regForm.Show()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The mode word "examprop" makes the simulator start on its exam properties screen.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PropertiesToolStripMenuItem.Click
        Dim idx As Integer = radioSelectExam + 1
        Dim Path As String = ""
        Dim cnpath As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querrypath As String
        Dim cmdpath As OleDbCommand
        cnpath.Open()

        querrypath = "Select ExamPath From ExamInfo where SrNo =" & idx
        cmdpath = New OleDbCommand(querrypath, cnpath)

        Dim drpath As OleDbDataReader = cmdpath.ExecuteReader()
        While drpath.Read()
            Path = drpath(0)
        End While
        cnpath.Close()


        Dim startFileLoc As String = ""
        Dim stringExam() = Path.Split("\")
        Dim nameExam = stringExam(stringExam.Length - 1)

        Dim fullver As Boolean = Me.GetPassFileInfo
        If fullver Then
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator.exe"
        Else
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator-Demo.exe"
        End If

        Me.Hide()
        ShellandWaitMenu(startFileLoc, nameExam, "examprop")

        Me.Show()
    End Sub

    ''' <summary>
    ''' Resizes the chosen picture to 1242 by 97 and saves it as custombanner.png in the program
    ''' folder, where frmTestModule_Load looks first. The source image is disposed before saving,
    ''' because Image.FromFile keeps its file open.
    ''' </summary>
    Private Sub CustomLogoToolStripMenuItem1_Click(sender As Object, e As EventArgs)

        MessageBox.Show("Logo dimensions are 1242 x 97. Selected image will be resized if it is of different dimensions.")
        Dim openfileDialog1 As New OpenFileDialog
        openfileDialog1.Filter = GetImageFilter()
        openfileDialog1.Title = "Select a Image File"
        If openfileDialog1.ShowDialog = DialogResult.OK Then

            If openfileDialog1.FileName <> "" Then
                Dim sourceImage As Image = Image.FromFile(openfileDialog1.FileName)
                Dim logo As Image = ResizeImage(sourceImage, New Size(1242, 97))
                sourceImage.Dispose()

                ' Overwrites any earlier custom banner.
                logo.Save(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\custombanner.png"))
                logo.Dispose()

                ' Shown at once, without waiting for a reload.
                PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\custombanner.png")
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            End If
        Else
            MsgBox("Customize Logo operation cancelled.", MsgBoxStyle.Information, "Customize Logo")
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' With custombanner.png deleted, later loads use banner.png. File.Delete does nothing when the
    ''' file is missing.
    ''' </summary>
    Private Sub ResetTToolStripMenuItem_Click(sender As Object, e As EventArgs)
        PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\banner.png")
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal

        File.Delete(My.Application.Info.DirectoryPath & "\custombanner.png")
    End Sub

    ''' <summary>
    ''' The mode word "results" makes the simulator start on its results login screen.
    ''' </summary>
    Private Sub ViewPreviousResultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewPreviousResultsToolStripMenuItem.Click
        Dim idx As Integer = radioSelectExam + 1
        Dim Path As String = ""
        Dim cnpath As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querrypath As String
        Dim cmdpath As OleDbCommand
        cnpath.Open()

        querrypath = "Select ExamPath From ExamInfo where SrNo =" & idx
        cmdpath = New OleDbCommand(querrypath, cnpath)

        Dim drpath As OleDbDataReader = cmdpath.ExecuteReader()
        While drpath.Read()
            Path = drpath(0)
        End While
        cnpath.Close()


        Dim startFileLoc As String = ""
        Dim stringExam() = Path.Split("\")
        Dim nameExam = stringExam(stringExam.Length - 1)

        Dim fullver As Boolean = Me.GetPassFileInfo
        If fullver Then
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator.exe"
        Else
            startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator-Demo.exe"
        End If

        Me.Hide()
        ShellandWaitMenu(startFileLoc, nameExam, "results")

        Me.Show()
    End Sub

    Sub cmdImportTestUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportTestUrl.Click
        ' Set so that closing this launcher only disposes it; frmDownloadTest shows a new launcher
        ' when it is done or closed.
        Browse = True
        ' GetIsNetworkAvailable checks only that a network interface is up, not that the server
        ' can be reached.
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Dim downloadForm As New frmDownloadTest
            downloadForm.Show()
            Me.Dispose()
        Else
            MsgBox("Please check your Internet connection", vbInformation, "Internet Connection Unavailable")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Downloads the library list into the program folder, deleting any old copy first since
    ''' GetFile does not truncate, and opens the library screen only if the download succeeds.
    ''' usrresp is reset first.
    ''' </summary>
    Private Sub BrowseTestModulesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Browse = True
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            frmDownloadTest.usrresp = False
            Dim url As String = "https://www.lannozos.example/library/libinfo.xml"
            Dim newFile As String = My.Application.Info.DirectoryPath + "\libinfo.xml"
            If File.Exists(newFile) Then
                File.Delete(newFile)
            End If
            Dim downloaded As Boolean = GetFile(url, newFile)
            If downloaded Then
                Dim libraryForm As New BrowseTestModules
                libraryForm.Show()
                RemoveControls()
                LoadFormControls()
                Me.Close()
            Else
                MessageBox.Show("Could not get available tests list from server.")
            End If

        Else
            MsgBox("Please check your Internet connection", vbInformation, "Internet Connection Unavailable")
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Needs a network connection. Starts the full or trial author module, as the licence check
    ''' decides, and keeps this form hidden until the module exits.
    ''' </summary>
    Private Sub CallAuthModule()
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Me.Hide()
            Dim startFileLoc As String
            Dim fullver As Boolean = Me.GetPassFileInfo

            If fullver Then
                MsgBox("Starting the Author Module", MsgBoxStyle.Information, "Start Author Module")
                startFileLoc = My.Application.Info.DirectoryPath & "\ExamModule.exe"
            Else
                MsgBox("Starting the Trial version of Author module", MsgBoxStyle.Information, "Start Author Module")
                startFileLoc = My.Application.Info.DirectoryPath & "\ExamModuleDemo.exe"
            End If

            ShellandWaitAuth(startFileLoc)
            Me.Show()
        Else
            MsgBox("You need Internet connectivity to use this feature. Please check your Internet connection", MsgBoxStyle.Information, "Internet Connection Unavailable")
        End If
    End Sub

    ''' <summary>
    ''' Same as the context menu logo item: the picture is resized to 1242 by 110 and saved as
    ''' custombanner.png.
    ''' </summary>
    Private Sub AddCustomLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddCustomLogoToolStripMenuItem.Click

        MessageBox.Show("Logo dimensions are 1242 x 110. Selected image will be resized if it is of different dimensions.")
        Dim openfileDialog1 As New OpenFileDialog
        openfileDialog1.Filter = GetImageFilter()
        openfileDialog1.Title = "Select a Image File"
        If openfileDialog1.ShowDialog = DialogResult.OK Then

            If openfileDialog1.FileName <> "" Then
                Dim sourceImage As Image = Image.FromFile(openfileDialog1.FileName)
                ' 110 pixels high here, while CustomLogoToolStripMenuItem1_Click uses 97.
                Dim logo As Image = ResizeImage(sourceImage, New Size(1242, 110))
                sourceImage.Dispose()

                logo.Save(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\custombanner.png"))
                logo.Dispose()

                PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\custombanner.png")
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            End If
        Else
            MsgBox("Customize Logo operation cancelled.", MsgBoxStyle.Information, "Customize Logo")
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Restores the default banner and deletes the custom one.
    ''' </summary>
    Private Sub ResetToDefaultLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToDefaultLogoToolStripMenuItem.Click
        PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\banner.png")
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal

        File.Delete(My.Application.Info.DirectoryPath & "\custombanner.png")
    End Sub

    Private Sub LoginAsAuthorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoginAsAuthorToolStripMenuItem.Click
        CallAuthModule()
    End Sub

    Private Sub ExamToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExamToolStripMenuItem.Click

    End Sub

    Private Sub frmTestModule_ImeModeChanged(sender As Object, e As EventArgs) Handles Me.ImeModeChanged

    End Sub

    ''' <summary>
    ''' The link label opens the same help page as the View Help menu item.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If CheckForInternetConnection() Then
            Dim helppath As String = "https://www.lannozos.example/products/cbt-exam-engine-with-author-help/exam-engine-screen.htm"
            System.Diagnostics.Process.Start(helppath)
        Else
            MessageBox.Show("Please check your Internet connection", "No Internet Connection")
        End If
    End Sub

    Private Sub AddTestModuleLocalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddTestModuleLocalToolStripMenuItem.Click
        ImportTest()
    End Sub
    ''' <summary>
    ''' Opens the URL import form and disposes this launcher; frmDownloadTest shows a new launcher
    ''' when it closes.
    ''' </summary>
    Private Sub AddTestModuleUrlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddTestModuleUrlToolStripMenuItem.Click
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Dim downloadForm As New frmDownloadTest
            downloadForm.Show()
            Me.Dispose()
        Else
            MsgBox("Please check your Internet connection", vbInformation, "Internet Connection Unavailable")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works on the selected row. The demo module is refused by its folder name; any other module
    ''' is deleted whole after confirmation, subfolders included. The grid is reloaded whether or
    ''' not the user confirmed.
    ''' </summary>
    Private Sub RemoveTestModuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveTestModuleToolStripMenuItem.Click
        addName = ""
        Dim idx As Integer = radioSelectExam + 1
        Dim Path As String = ""
        Dim ExamTitle As String = ""
        Dim cnpath As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querrypath As String
        Dim cmdpath As OleDbCommand
        cnpath.Open()

        querrypath = "Select ExamPath,ExamTitle From ExamInfo where SrNo =" & idx
        cmdpath = New OleDbCommand(querrypath, cnpath)

        Dim drpath As OleDbDataReader = cmdpath.ExecuteReader()
        While drpath.Read()
            Path = drpath(0)
            ExamTitle = drpath(1)
        End While
        cnpath.Close()
        If (Path.Contains("Demo_Ellerix_06-04-21")) Then
            MsgBox("Demo Test cannot be removed.", MsgBoxStyle.Information, "Remove Test Module")
        Else
            Dim msgresult As New MsgBoxResult
            msgresult = MsgBox("All file for the test module will be removed premanently. Do you want to remove" & ExamTitle & "? ", MsgBoxStyle.OkCancel, "Remove Test Module")
            If msgresult = MsgBoxResult.Ok Then
                ' Directory.Delete with True removes Reports and results along with the rest; an
                ' exception from a locked file is not caught in this handler.
                Directory.Delete(Path, True)
                MsgBox("Test module removed successfully", MsgBoxStyle.Information, "Remove Test Module")

            End If
            RemoveControls()
            LoadFormControls()
        End If

    End Sub

    ''' <summary>
    ''' Lesson download screen, opened the same way as the URL import.
    ''' </summary>
    Private Sub AddLessonUrlToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Browse = True
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Dim lessonForm As New frmDownloadLesson
            lessonForm.Show()
            Me.Dispose()
        Else
            MsgBox("Please check your Internet connection", vbInformation, "Internet Connection Unavailable")
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Same choice as cmdExit_Click.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        If fullver Then
            Application.Exit()
        Else
            Dim regForm As New Reg
            regForm.Show()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Context menu copy of AddCustomLogoToolStripMenuItem_Click: 1242 by 110, saved as
    ''' custombanner.png.
    ''' </summary>
    Private Sub AddCustomLogoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AddCustomLogoToolStripMenuItem1.Click

        MessageBox.Show("Logo dimensions are 1242 x 110. Selected image will be resized if it is of different dimensions.")
        Dim openfileDialog1 As New OpenFileDialog
        openfileDialog1.Filter = GetImageFilter()
        openfileDialog1.Title = "Select a Image File"
        If openfileDialog1.ShowDialog = DialogResult.OK Then

            If openfileDialog1.FileName <> "" Then
                Dim sourceImage As Image = Image.FromFile(openfileDialog1.FileName)
                Dim logo As Image = ResizeImage(sourceImage, New Size(1242, 110))
                sourceImage.Dispose()

                logo.Save(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\custombanner.png"))
                logo.Dispose()

                PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\custombanner.png")
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            End If
        Else
            MsgBox("Customize Logo operation cancelled.", MsgBoxStyle.Information, "Customize Logo")
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Exit Sub
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Only the right button opens ContextMenuStrip1, at the click position converted to screen
        ' coordinates through the form.
        If (e.Button = MouseButtons.Right) Then
            Me.ContextMenuStrip1.Show(Me.PointToScreen(e.Location))
        End If
    End Sub

    ''' <summary>
    ''' Same as ResetToDefaultLogoToolStripMenuItem_Click.
    ''' </summary>
    Private Sub ResetToDefaultLogoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ResetToDefaultLogoToolStripMenuItem1.Click
        PictureBox1.ImageLocation = IO.Path.GetFullPath(My.Application.Info.DirectoryPath + "\banner.png")
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal

        File.Delete(My.Application.Info.DirectoryPath & "\custombanner.png")
    End Sub

    ''' <summary>
    ''' Sync for the selected row. The demo module is refused; otherwise the simulator gets the mode
    ''' word "sync", which makes its Main send the results and return without opening a screen.
    ''' </summary>
    Private Sub SyncResultsWithServerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SyncResultsWithServerToolStripMenuItem.Click
        Dim idx As Integer = radioSelectExam + 1
        Dim Path As String = ""
        Dim cnpath As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ProgramData_Path() + "\ExamDetails.mdb;Persist Security Info=True;Jet OLEDB:Database Password=ExamPassword")
        Dim querrypath As String
        Dim cmdpath As OleDbCommand
        cnpath.Open()

        querrypath = "Select ExamPath From ExamInfo where SrNo =" & idx
        cmdpath = New OleDbCommand(querrypath, cnpath)

        Dim drpath As OleDbDataReader = cmdpath.ExecuteReader()
        While drpath.Read()
            Path = drpath(0)

        End While
        cnpath.Close()
        If (Path.Contains("Demo_Ellerix_06-04-21")) Then
            MsgBox("You cannot sync results for Demo Test.", MsgBoxStyle.Information, "Sync Results with Server")
        Else
            Dim startFileLoc As String = ""
            Dim stringExam() = Path.Split("\")
            Dim nameExam = stringExam(stringExam.Length - 1)

            Dim fullver As Boolean = Me.GetPassFileInfo
            If fullver Then
                startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator.exe"
            Else
                startFileLoc = My.Application.Info.DirectoryPath & "\ExamSimulator-Demo.exe"
            End If

            Me.Hide()
            ShellandWaitMenu(startFileLoc, nameExam, "sync")

            Me.Show()
        End If
    End Sub
End Class
