' Stand-in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), which is a
' Windows DLL. The connection string's Data Source is opened as an SQLite database through
' Mono.Data.Sqlite and the program's Jet SQL runs as written; only Jet's IsNull(x), which SQLite
' can't parse, is rewritten to ((x) IS NULL). Declared in the global namespace, so the program's
' code binds to these classes before its Imports System.Data.OleDb.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Implements IDisposable

    Public Property ConnectionString As String
    Friend Sqlite As SqliteConnection

    Public Sub Open()
        Dim builder As New DbConnectionStringBuilder()
        builder.ConnectionString = ConnectionString
        ' Jet can't open a file that isn't there; SQLite would make an empty one.
        Sqlite = New SqliteConnection("Data Source=" & CStr(builder("Data Source")) & ";FailIfMissing=True")
        Sqlite.Open()
    End Sub

    Public Function CreateCommand() As OleDbCommand
        Return New OleDbCommand() With {.Connection = Me}
    End Function

    Public Sub Close()
        If Sqlite IsNot Nothing Then Sqlite.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Sqlite IsNot Nothing Then Sqlite.Dispose()
        Sqlite = Nothing
    End Sub
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property Connection As OleDbConnection

    Private Shared ReadOnly JetIsNull As New Regex("\bIsNull\(([^()]*)\)", RegexOptions.IgnoreCase)

    Friend Function ToSqlite() As SqliteCommand
        Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
        cmd.CommandText = JetIsNull.Replace(CommandText, "(($1) IS NULL)")
        Return cmd
    End Function

    Public Function ExecuteReader() As OleDbDataReader
        Return New OleDbDataReader(ToSqlite().ExecuteReader())
    End Function

    Public Function ExecuteScalar() As Object
        Return ToSqlite().ExecuteScalar()
    End Function
End Class

Public Class OleDbDataReader
    Private ReadOnly Reader As DbDataReader

    Friend Sub New(reader As DbDataReader)
        Me.Reader = reader
    End Sub

    Default Public ReadOnly Property Item(name As String) As Object
        Get
            Return Reader(name)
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
    Private ReadOnly Command As OleDbCommand

    Public Sub New(command As OleDbCommand)
        Me.Command = command
    End Sub

    Public Function Fill(table As DataTable) As Integer
        Using reader As IDataReader = Command.ToSqlite().ExecuteReader()
            table.Load(reader)
        End Using
        Return table.Rows.Count
    End Function
End Class
