' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement.
' It keeps only the members the programs call and hands the work on to Mono.Data.Sqlite:
' an .mdb file here is an SQLite database. The Jet password in the connection string is ignored,
' "?" parameters are bound by position whatever their names, and the Jet dialect that SQLite
' lacks (delete * from, yes/no) is translated outside quoted literals.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim source As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Connection = New SqliteConnection("Data Source=" & IO.Path.GetFullPath(source.Trim) & ";Default Timeout=30")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub

        ''' <summary>Rewrites the Jet SQL the programs use into SQLite's, leaving quoted literals alone.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim parts() As String = sql.Split("'"c)
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim part As String = Regex.Replace(parts(i), "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
                part = Regex.Replace(part, "\byes\b", "1", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(part, "\bno\b", "0", RegexOptions.IgnoreCase)
            Next
            Return String.Join("'", parts)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sql As String
        Private ReadOnly Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sql = cmdText
            Me.Connection = connection
        End Sub

        Private Function Prepare() As SqliteCommand
            Dim command As New SqliteCommand(OleDbConnection.Translate(Sql), Connection.Connection)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepare().ExecuteNonQuery()
        End Function

        ' The rows are read at once and the SQLite reader closed, so that no open reader keeps the file
        ' locked against the program's other connections, as Jet's page locks would not.
        Public Function ExecuteReader() As OleDbDataReader
            Dim rows As New DataTable
            Using reader As Common.DbDataReader = Prepare().ExecuteReader()
                rows.Load(reader)
            End Using
            Return New OleDbDataReader(rows.CreateDataReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As Common.DbDataReader

        Friend Sub New(ByVal reader As Common.DbDataReader)
            Me.Reader = reader
        End Sub

        Default Public ReadOnly Property Item(ByVal column As Object) As Object
            Get
                If TypeOf column Is String Then Return Reader(CStr(column))
                Return Reader(CInt(column))
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Sql As String
        Private ReadOnly Connection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Sql = selectCommandText
            Connection = selectConnection
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return New SqliteDataAdapter(OleDbConnection.Translate(Sql), Connection.Connection).Fill(dataTable)
        End Function
    End Class

End Namespace
