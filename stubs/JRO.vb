' Stand-in for JRO (Jet and Replication Objects), whose JetEngine compacts a Jet database: here
' the database is a SQLite file (see OleDb.vb), and SQLite's VACUUM INTO writes the compacted copy.
Imports System.Data.OleDb

Namespace Global.JRO

    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the source database to the destination file; both are Jet
        ''' connection strings, and the destination must not exist yet.
        ''' </summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal DestConnection As String)
            Using cn As New OleDbConnection(SourceConnection)
                cn.Open()
                Using cmd As New OleDbCommand("VACUUM INTO @dest", cn)
                    cmd.Parameters.AddWithValue("@dest", OleDbConnection.DataSourcePath(DestConnection))
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        End Sub

    End Class

End Namespace
