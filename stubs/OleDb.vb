' Stand-in for the Jet OLE DB provider, which Mono does not have. Compiled into the program only off
' Windows, these classes take the place of System.Data.OleDb's and hand each call on to SQLite
' through Mono.Data.Sqlite, with only the members the forms call. The database file named by the
' connection string's Data Source (wrcdb.mdb) is an SQLite file made from src/wrcdb.sql.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As New SqliteConnection

        ' Only Data Source is taken over; backslashes become the OS separator. A missing database
        ' file makes Open throw, as with Jet.
        Public WriteOnly Property ConnectionString As String
            Set(ByVal value As String)
                Dim file As String = Regex.Match(value, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
                Sqlite.ConnectionString = "Data Source=" & file.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True"
            End Set
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    ' As in OleDb, ? is bound by position and the parameter name is ignored.
    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String)
            sql = cmdText
        End Sub

        ' Jet's "DELETE * FROM" is read as SQLite's "DELETE FROM".
        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(Regex.Replace(sql, "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase), Connection.Sqlite)
            For Each value As Object In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function
    End Class

    ' Fill opens a closed connection and closes it again.
    Public Class OleDbDataAdapter
        Private ReadOnly command As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            command = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return New SqliteDataAdapter(command.ToSqlite()).Fill(dataTable)
        End Function
    End Class

End Namespace
