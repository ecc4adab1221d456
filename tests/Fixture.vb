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

    ''' <summary>Empties ProgramData\ExamEngine and creates ExamDetails.mdb as the install step does.</summary>
    Public Sub ResetProgramData()
        If Directory.Exists(ProgramData) Then Directory.Delete(ProgramData, True)
        Directory.CreateDirectory(ProgramData)
        RunSql(Path.Combine(ProgramData, "ExamDetails.mdb"), File.ReadAllText(Path.Combine(BuildDir, "ExamDetails.sql")))
    End Sub

    ''' <summary>Makes the folder Name_Author_Date with exam.enc and an author_db.mdb from the schema.</summary>
    Public Function MakeModule(ByVal folderName As String, Optional ByVal data As String = "") As String
        Dim folder As String = Path.Combine(ProgramData, folderName)
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "exam.enc"), folderName & "_1")
        RunSql(Path.Combine(folder, "author_db.mdb"), File.ReadAllText(Path.Combine(BuildDir, "author_db.sql")) & data)
        Return folder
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
