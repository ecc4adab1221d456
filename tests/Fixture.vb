Imports System.IO
Imports Mono.Data.Sqlite
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test modules made from the shipped schemas under ProgramData\ExamEngine, as the launcher and the simulator find them.
''' </summary>
Public Module Fixture
    Public ReadOnly ProgramData As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ExamEngine")
    Public ReadOnly BuildDir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>A small module: two exams of two questions, two categories, single- and multiple-answer questions.</summary>
    Public Const SampleData As String = "INSERT INTO AdminConfig VALUES (1, 'Networking Basics', 'NB-101', 'E', 1, 1, 2, '1#2', 2, 30, 50, 40, 60, 80, 1, 1, 1, 0, 1, 0, 1, '', 0, 0, 0);" & vbLf &
        "INSERT INTO Categories VALUES (1, 'Routing', NULL, NULL, 0), (2, 'Switching', NULL, NULL, 0);" & vbLf &
        "INSERT INTO Questions VALUES (1, 'Which protocol is a link-state protocol?', 1, 0, 'S', '', 1, 'OSPF floods link states.', '', NULL)," & vbLf &
        " (2, 'Which of these are private ranges?', 1, 0, 'M', '', 1, '10/8 and 192.168/16 are private.', '', NULL)," & vbLf &
        " (3, 'Which layer does a switch work on?', 2, 0, 'S', '', 1, 'Layer 2.', 'switch.mp4', NULL)," & vbLf &
        " (4, 'Which of these are switching methods?', 2, 0, 'M', '', 1, 'Both.', '', NULL);" & vbLf &
        "INSERT INTO Answers VALUES (1, 1, 'RIP', 0), (2, 1, 'OSPF', 1), (3, 2, '10.0.0.0/8', 1), (4, 2, '8.8.8.0/24', 0), (5, 2, '192.168.0.0/16', 1)," & vbLf &
        " (6, 3, 'Layer 1', 0), (7, 3, 'Layer 2', 1), (8, 4, 'Cut-through', 1), (9, 4, 'Store-and-forward', 1);" & vbLf &
        "INSERT INTO Singuser_login VALUES (1, 'default_user');" & vbLf &
        "INSERT INTO Cand_Details VALUES (1, 'Jane Doe', 'jane@example.org', 'secret', 'A1', 'U1', 'NA', 9876543210);"

    ''' <summary>Empties ProgramData\ExamEngine and creates ExamDetails.mdb as the install step does.</summary>
    Public Sub ResetProgramData()
        ' Mono's file dialogs start on the desktop folder and complain in a message box when it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        If Directory.Exists(ProgramData) Then Directory.Delete(ProgramData, True)
        Directory.CreateDirectory(ProgramData)
        RunSql(Path.Combine(ProgramData, "ExamDetails.mdb"), File.ReadAllText(Path.Combine(BuildDir, "ExamDetails.sql")))
    End Sub

    ''' <summary>Makes the folder Name_Author_Date as an import leaves it: exam.enc, an author_db.mdb from the schema, Reports and results.</summary>
    Public Function MakeModule(ByVal folderName As String, Optional ByVal data As String = "") As String
        Dim folder As String = Path.Combine(ProgramData, folderName)
        Directory.CreateDirectory(folder)
        Directory.CreateDirectory(Path.Combine(folder, "Reports"))
        Directory.CreateDirectory(Path.Combine(folder, "results"))
        File.WriteAllText(Path.Combine(folder, "exam.enc"), folderName & "_1")
        RunSql(Path.Combine(folder, "author_db.mdb"), File.ReadAllText(Path.Combine(BuildDir, "author_db.sql")) & data)
        Return folder
    End Function

    ''' <summary>
    ''' Takes the test's own network namespace on or off line: a veth pair with a route of its own makes
    ''' the programs see a network; no traffic leaves the namespace.
    ''' </summary>
    Public Sub Network(ByVal up As Boolean)
        For Each command As String In If(up, {"link add veth0 type veth peer name veth1", "addr add 192.0.2.1/24 dev veth0", "link set veth1 up", "link set veth0 up"}, {"link del veth0"})
            Process.Start("ip", command).WaitForExit()
        Next
    End Sub

    ''' <summary>A .auth file as the author program makes it: a zip of exam.enc and author_db.mdb.</summary>
    Public Function MakeAuth(ByVal folderName As String, Optional ByVal withExamEnc As Boolean = True) As String
        Dim source As String = Path.Combine(Path.GetTempPath(), "authsource")
        If Directory.Exists(source) Then Directory.Delete(source, True)
        Directory.CreateDirectory(source)
        If withExamEnc Then File.WriteAllText(Path.Combine(source, "exam.enc"), folderName & "_1")
        RunSql(Path.Combine(source, "author_db.mdb"), File.ReadAllText(Path.Combine(BuildDir, "author_db.sql")) & SampleData)
        Dim auth As String = Path.Combine(Path.GetTempPath(), folderName.Split("_"c)(0) & ".auth")
        File.Delete(auth)
        Compression.ZipFile.CreateFromDirectory(source, auth)
        Return auth
    End Function

    Public ReadOnly Served As String = Path.Combine(Path.GetTempPath(), "served")
    Public ReadOnly ServerLog As String = Path.Combine(Path.GetTempPath(), "served.log")

    ''' <summary>Writes the update server's Engine.xml: the newest version and its installer's address.</summary>
    Public Sub ServeVersion(ByVal version As String)
        Directory.CreateDirectory(Path.Combine(Served, "CBTUpdates"))
        File.WriteAllText(Path.Combine(Served, "CBTUpdates", "Engine.xml"), "<Engine><version>" & version & "</version><link>https://dalnofen.example/CBTUpdates/</link><dwlink>https://dalnofen.example/CBTUpdates/CBTSetup.exe</dwlink></Engine>")
    End Sub

    ''' <summary>
    ''' Starts the maker's servers' stand-in on the names tests/run maps to this machine, serving Served
    ''' (with an Engine.xml of the launcher's own version) and recording what is posted in ServerLog.
    ''' </summary>
    Public Function StartServer() As Process
        If Directory.Exists(Served) Then Directory.Delete(Served, True)
        File.Delete(ServerLog)
        ServeVersion("3.3.0.0")
        Dim prefixes() As String = {"http://127.0.0.1:8080/", "http://www.google.com:80/", "https://dalnofen.example:443/", "https://registration.example:443/",
                                    "https://www.registration.example:443/", "https://www.productreg.example:443/"}
        Dim arguments As String = String.Join(" ", {Path.Combine(BuildDir, "MakerServer.exe"), Served, ServerLog}.Concat(prefixes).Select(Function(a) ChrW(34) & a & ChrW(34)))
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        Return server
    End Function

    Public Sub RunSql(ByVal database As String, ByVal sql As String)
        Using cn As New SqliteConnection("Data Source=" & database)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The first value the query gives.</summary>
    Public Function Scalar(ByVal database As String, ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & database)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
