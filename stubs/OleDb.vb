' Stand-in for System.Data.OleDb and the Jet (Access) provider, which Mono on Linux does not have.
' It hands on to SQLite through Mono.Data.Sqlite, so a Whisper ".mdb" file is an SQLite file.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        ' Takes "Provider=...;Data Source=PATH[;User Id=...;Password=...]" and keeps only the path.
        Public Sub New(ByVal connectionString As String)
            Connection = New SqliteConnection("Data Source=" & DataSource(connectionString))
        End Sub

        Friend Shared Function DataSource(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return pair(1).Trim().Replace("\", "/")
                End If
            Next
            Throw New ArgumentException("No Data Source in the connection string")
        End Function

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' Jet binds "?" parameters by position, whatever their names.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly _sql As String
        Private ReadOnly _connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            _sql = sql
            _connection = connection
        End Sub

        ' Turns the Jet SQL that SQLite does not take: "int identity" keys number themselves as an
        ' INTEGER rowid key, and @@IDENTITY, the key that this connection's last insert gave, is
        ' SQLite's last_insert_rowid().
        Private Function Translate() As String
            Return Regex.Replace(_sql, "\bint\s+identity\b", "INTEGER", RegexOptions.IgnoreCase).Replace("@@IDENTITY", "last_insert_rowid()")
        End Function

        Private Function Create() As SqliteCommand
            Dim command As New SqliteCommand(Translate(), _connection.Connection)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Create()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ' The rows are read at once and the statement released, so no reader left open holds a lock.
        Public Function ExecuteReader() As OleDbDataReader
            Using command As SqliteCommand = Create(), reader As SqliteDataReader = command.ExecuteReader()
                Dim rows As New List(Of Object())
                Do While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    For i As Integer = 0 To reader.FieldCount - 1
                        Try
                            row(i) = reader.GetValue(i)
                        Catch ex As FormatException
                            ' A datetime column holding text such as CStr(Now) comes back as written.
                            row(i) = reader.GetString(i)
                        End Try
                    Next
                    rows.Add(row)
                Loop
                Return New OleDbDataReader(rows, reader.FieldCount)
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly _rows As List(Of Object())
        Private _index As Integer = -1
        Public ReadOnly Property FieldCount As Integer

        Friend Sub New(ByVal rows As List(Of Object()), ByVal fieldCount As Integer)
            _rows = rows
            Me.FieldCount = fieldCount
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            _index += 1
            Return _index < _rows.Count
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return _rows(_index)(ordinal)
        End Function

        ' Closes the reader: the statement is released already, so only the rows read are let go.
        Public Sub Dispose() Implements IDisposable.Dispose
            _rows.Clear()
        End Sub
    End Class

End Namespace

Namespace ADOX
    ' Stand-in for ADOX's Catalog: creates the empty database file.
    Public Class Catalog
        Public Sub Create(ByVal connectionString As String)
            SqliteConnection.CreateFile(Data.OleDb.OleDbConnection.DataSource(connectionString))
        End Sub
    End Class
End Namespace
