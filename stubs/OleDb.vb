' Stand-in for System.Data.OleDb with the Jet 4.0 provider (no Jet engine here, and Mono's OleDb
' is not implemented): the members the program calls, handing the work on to SQLite through
' Mono.Data.Sqlite. The database file is a SQLite file kept under its Jet name (MyAccount.mdb).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection("Data Source=" & DataSourcePath(connectionString) & ";FailIfMissing=True")
        End Sub

        ''' <summary>
        ''' The Data Source of a Jet connection string as this machine's path ("\" joins CC.FILE_FOLDER).
        ''' </summary>
        Friend Shared Function DataSourcePath(ByVal connectionString As String) As String
            Dim source As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Return source.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Public Sub Open()
            Inner.Open()
            ' Jet enforces the relationships stored in the database; SQLite only when asked.
            Using cmd As New SqliteCommand("PRAGMA foreign_keys = ON", Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbTransaction
        Private ReadOnly _inner As SqliteTransaction

        Friend Sub New(ByVal inner As SqliteTransaction)
            _inner = inner
        End Sub

        Public Sub Commit()
            _inner.Commit()
        End Sub

        Public Sub Rollback()
            _inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>Jet binds by position: the name is not used.</summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly _sql As String
        Private ReadOnly _connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection
        ''' <summary>SQLite's transaction covers its whole connection: the command needs no more.</summary>
        Public Property Transaction As OleDbTransaction

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            _sql = sql
            _connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Jet's SQL as SQLite's: the values, in the order added, fill the distinct @names in the
        ''' order of their first appearance; LEFT(x, n) and LEN(x) take SQLite's forms. Quoted text
        ''' is left as it is.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim names As New List(Of String)
            Dim sql As String = Regex.Replace(_sql, "'(?:[^']|'')*'|@\w+|\bLEFT\s*\(([^,()']+),|\bLEN\s*\(", _
                Function(m As Match) As String
                    Dim token As String = m.Value
                    If token.StartsWith("'") Then Return token
                    If token.StartsWith("@") Then
                        If Not names.Contains(token) Then names.Add(token)
                        Return "@p" & names.IndexOf(token).ToString
                    End If
                    If m.Groups(1).Success Then Return "SUBSTR(" & m.Groups(1).Value & ", 1,"
                    Return "LENGTH("
                End Function, RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, _connection.Inner)
            For i As Integer = 0 To names.Count - 1
                cmd.Parameters.AddWithValue("@p" & i.ToString, Parameters.Values(i))
            Next
            Return cmd
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        ''' <summary>Opens and closes a closed connection itself, as Jet's adapter does.</summary>
        Public Function Fill(ByVal table As DataTable) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(table)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
