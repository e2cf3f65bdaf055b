' Stand-in for the OLE DB provider (System.Data.OleDb, used with Jet/Access files), which Mono does
' not implement. Linked into DBBase so DbUtil's OleDb branch runs on a SQLite file through
' Mono.Data.Sqlite. Only the members DbUtil calls are here. The connection string keeps its
' "Provider=...;Data Source=<file>" form; only the file goes to SQLite. Outside quoted literals the
' few Access/SQL Server forms the given SQL uses are turned into SQLite's.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            ' Only Data Source is read, and the file is opened as SQLite version 3; Provider and
            ' every other key are ignored, whereas OleDbConnection hands the whole string to the
            ' named provider.
            Inner = New SqliteConnection("Data Source=" & CStr(b("Data Source")) & ";Version=3")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Friend Class OleDbCommand
        Friend ReadOnly Inner As SqliteCommand

        Public Sub New()
            Inner = New SqliteCommand()
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Inner = New SqliteCommand(Translate(sql), connection.Inner)
        End Sub

        Friend Sub New(ByVal command As SqliteCommand)
            Inner = command
        End Sub

        Public Property CommandText As String
            Get
                ' Gives back the rewritten SQL rather than the text that was set, unlike
                ' OleDbCommand, which returns its text unchanged.
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = Translate(value)
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(ByVal value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public WriteOnly Property Connection As OleDbConnection
            Set(ByVal value As OleDbConnection)
                Inner.Connection = value.Inner
            End Set
        End Property

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Try
                Return Inner.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw KeyError(ex)
            End Try
        End Function

        Public Function ExecuteScalar() As Object
            ' Errors here and in ExecuteReader surface as SqliteException, where OleDbCommand
            ' throws OleDbException; only ExecuteNonQuery and the adapter's Update remap key
            ' failures.
            Return Inner.ExecuteScalar()
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As IDataReader
            Return Inner.ExecuteReader(behavior)
        End Function

        ' A unique-key failure reads "PRIMARY KEY", as Jet's and SQL Server's do (AppDB retries on it).
        Friend Shared Function KeyError(ByVal ex As SqliteException) As Exception
            If ex.Message.IndexOf("UNIQUE constraint failed", StringComparison.OrdinalIgnoreCase) < 0 Then Return ex
            Return New ConstraintException("Violation of PRIMARY KEY constraint: " & ex.Message, ex)
        End Function

        ' DELETE * FROM, a leading SELECT TOP n, now()/getdate() and DELETE <table> WHERE, outside quoted literals.
        Friend Shared Function Translate(ByVal sql As String) As String
            If sql Is Nothing Then Return sql
            Dim literals As New List(Of String)
            Dim s As String = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m)
                                                                      literals.Add(m.Value)
                                                                      Return ChrW(1) & (literals.Count - 1) & ChrW(2)
                                                                  End Function)
            s = Regex.Replace(s, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "^\s*DELETE\s+(?!FROM\b)(\w+)\s+WHERE\b", "DELETE FROM $1 WHERE", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\b(now|getdate)\s*\(\s*\)", "datetime('now','localtime')", RegexOptions.IgnoreCase)
            ' For example "SELECT TOP 5 * FROM t ORDER BY d;" becomes "SELECT * FROM t ORDER BY d
            ' LIMIT 5", where the OLE DB provider would get TOP as written.
            Dim top As Match = Regex.Match(s, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If top.Success Then s = "SELECT " & top.Groups(2).Value.TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
            Return Regex.Replace(s, ChrW(1) & "(\d+)" & ChrW(2), Function(m) literals(CInt(m.Groups(1).Value)))
        End Function
    End Class

    Friend Class OleDbDataAdapter
        Implements IDisposable
        Friend ReadOnly Inner As SqliteDataAdapter
        Private m_select, m_insert, m_update, m_delete As OleDbCommand

        Public Sub New()
            Inner = New SqliteDataAdapter()
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.New()
            SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        Public Property SelectCommand As OleDbCommand
            Get
                Return m_select
            End Get
            Set(ByVal value As OleDbCommand)
                m_select = value
                Inner.SelectCommand = value.Inner
            End Set
        End Property

        Public Property InsertCommand As OleDbCommand
            Get
                Return m_insert
            End Get
            Set(ByVal value As OleDbCommand)
                m_insert = value
                Inner.InsertCommand = value.Inner
            End Set
        End Property

        Public Property UpdateCommand As OleDbCommand
            Get
                Return m_update
            End Get
            Set(ByVal value As OleDbCommand)
                m_update = value
                Inner.UpdateCommand = value.Inner
            End Set
        End Property

        Public Property DeleteCommand As OleDbCommand
            Get
                Return m_delete
            End Get
            Set(ByVal value As OleDbCommand)
                m_delete = value
                Inner.DeleteCommand = value.Inner
            End Set
        End Property

        Public Function Fill(ByVal ds As DataSet) As Integer
            Return Inner.Fill(ds)
        End Function

        Public Function Fill(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(ds, srcTable)
        End Function

        Public Function Fill(ByVal ds As DataSet, ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal srcTable As String) As Integer
            Return Inner.Fill(ds, startRecord, maxRecords, srcTable)
        End Function

        Public Function Update(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Try
                Return Inner.Update(ds, srcTable)
            Catch ex As SqliteException
                Throw OleDbCommand.KeyError(ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Friend Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Inner)
            ' Generated update and delete commands match rows on the key alone and overwrite them,
            ' whereas a command builder's default (CompareAllSearchableValues) also compares
            ' original values and reports a concurrency violation.
            Inner.ConflictOption = ConflictOption.OverwriteChanges
        End Sub

        Public Property QuotePrefix As String
            Get
                Return Inner.QuotePrefix
            End Get
            Set(ByVal value As String)
                Inner.QuotePrefix = value
            End Set
        End Property

        Public Property QuoteSuffix As String
            Get
                Return Inner.QuoteSuffix
            End Get
            Set(ByVal value As String)
                Inner.QuoteSuffix = value
            End Set
        End Property

        Public Function GetInsertCommand() As OleDbCommand
            Return New OleDbCommand(Inner.GetInsertCommand())
        End Function

        Public Function GetUpdateCommand() As OleDbCommand
            Return New OleDbCommand(Inner.GetUpdateCommand())
        End Function

        Public Function GetDeleteCommand() As OleDbCommand
            Return New OleDbCommand(Inner.GetDeleteCommand())
        End Function
    End Class

End Namespace
