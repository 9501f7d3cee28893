' Stand-in for Jet OLE DB (Microsoft.Jet.OLEDB.4.0), which does not exist outside Windows.
' Compiled into the program off Windows only: the Data Source file of the Jet connection string is
' opened as an SQLite database through Mono.Data.Sqlite (see adm-database.sql beside this file).
' Only the members the program calls are declared.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim jet As New DbConnectionStringBuilder()
            jet.ConnectionString = connectionString
            Dim file As String = CStr(jet("Data Source"))
            If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\", "/")
            ' A missing file fails on Open, as it does with Jet.
            Dim sqlite As New DbConnectionStringBuilder()
            sqlite("Data Source") = file
            sqlite("Version") = 3
            sqlite("FailIfMissing") = True
            Inner = New SqliteConnection(sqlite.ConnectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandType As CommandType
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command().ExecuteReader())
        End Function

        Public Function ExecuteScalar() As Object
            Return Command().ExecuteScalar()
        End Function

        Private Function Command() As SqliteCommand
            Return New SqliteCommand(CommandText, Connection.Inner) With {.CommandType = CommandType}
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return Inner.FieldCount
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public Function GetValues(ByVal values() As Object) As Integer
            Return Inner.GetValues(values)
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

End Namespace
