' Stand-in for the Access database engine behind System.Data.OleDb
' (Provider=Microsoft.ACE.OLEDB.12.0), which this machine lacks: the OleDb types and members the
' program calls. The SQL is handed on to SQLite through Mono.Data.Sqlite, and the Access SQL the
' program sends runs as Access runs it: "DELETE * FROM" and ALTER TABLE ... ALTER COLUMN. LIKE
' needs no change: through OLE DB, Access takes the same % and _ wildcards as SQLite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        ''' <summary>
        ''' Data Source names a Windows path. Its backslashes become this system's separator, so
        ''' SQLite opens the file that File.Copy wrote under MONO_IOMAP.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim sPath As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Sqlite = New SqliteConnection("Data Source=" & sPath.Trim.Replace("\"c, IO.Path.DirectorySeparatorChar))
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' Access binds parameters by position, so their names are not kept.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim mParameter As New OleDbParameter With {.Value = value}
            Add(mParameter)
            Return mParameter
        End Function

        ''' <summary>
        ''' SQLite stores a value by its own type, so the OleDbType is not kept.
        ''' </summary>
        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Inherits ComponentModel.Component
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Dim mAlter As Match = Regex.Match(CommandText, "^ALTER TABLE (\S+) ALTER COLUMN (\S+) (\S+)$", RegexOptions.IgnoreCase)
            If mAlter.Success Then
                AlterColumn(mAlter.Groups(1).Value, mAlter.Groups(2).Value, mAlter.Groups(3).Value)
                Return 0
            End If
            Using mCommand As SqliteCommand = ToSqlite()
                Return mCommand.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using mCommand As SqliteCommand = ToSqlite()
                Return mCommand.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' The SQLite command for this one: Access's "DELETE * FROM" becomes "DELETE FROM", and the
        ''' values are bound to the ? placeholders in order.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim mCommand As New SqliteCommand(Regex.Replace(CommandText, "^DELETE \* FROM", "DELETE FROM", RegexOptions.IgnoreCase), Connection.Sqlite)
            For Each mParameter As OleDbParameter In Parameters
                mCommand.Parameters.Add(New SqliteParameter With {.Value = mParameter.Value})
            Next
            Return mCommand
        End Function

        ''' <summary>
        ''' SQLite has no ALTER COLUMN, so the table is made again with the column's new type and
        ''' its rows are copied over, IDs included.
        ''' </summary>
        Private Sub AlterColumn(ByVal sTable As String, ByVal sColumn As String, ByVal sType As String)
            Dim sCreate As String
            Using mCommand As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = ?", Connection.Sqlite)
                mCommand.Parameters.Add(New SqliteParameter With {.Value = sTable})
                sCreate = CStr(mCommand.ExecuteScalar())
            End Using
            sCreate = Regex.Replace(sCreate, "([(,]\s*" & Regex.Escape(sColumn) & "\s+)\w+", "${1}" & sType)
            Using mCommand As New SqliteCommand("ALTER TABLE " & sTable & " RENAME TO 変更前; " & sCreate & "; " & _
                                                "INSERT INTO " & sTable & " SELECT * FROM 変更前; DROP TABLE 変更前", Connection.Sqlite)
                mCommand.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits ComponentModel.Component
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText, .Connection = selectConnection}
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using mCommand As SqliteCommand = SelectCommand.ToSqlite(), mAdapter As New SqliteDataAdapter(mCommand)
                Return mAdapter.Fill(dataTable)
            End Using
        End Function
    End Class
End Namespace
