Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' An ADM database (.data file) made from stubs/adm-database.sql, as ADM monitors write them.
''' Dates go in as ISO 8601 text, yes/no as 1/0.
''' </summary>
Friend Class AdmDatabase
    ''' <summary>
    ''' Initialised once, on first use of the class, so every database and every other file the
    ''' tests put in this folder lands in the same freshly emptied folder for the whole run.
    ''' </summary>
    Public Shared ReadOnly Folder As String = MakeFolder()
    ''' <summary>
    ''' Every Tool and OldTool row carries this timestamp, and the tests compare read-back times
    ''' against it; it has no fractional seconds, so the "yyyy-MM-dd HH:mm:ss" text that Row writes
    ''' holds it exactly.
    ''' </summary>
    Public Shared ReadOnly Stamp As New Date(2024, 5, 1, 13, 45, 0)
    Public ReadOnly Path As String

    Private Shared Function MakeFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "fto-tests")
        ' Deleting recursively removes whatever an earlier run left, so a read can never pick up a
        ' stale file.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>A new database: State holds CellName and DBVersion (Nothing: a null version).</summary>
    Sub New(ByVal fileName As String, ByVal cellName As String, ByVal dbVersion As String)
        ' A database of the same name made earlier in the run is deleted, so the layout script
        ' always runs against a new, empty file.
        Path = IO.Path.Combine(Folder, fileName)
        If File.Exists(Path) Then File.Delete(Path)
        ' The whole layout script goes to SQLite as one command text; the file is expected beside
        ' the test assembly.
        Dim layout = File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "adm-database.sql"))
        Using cn = Open()
            Using cmd As New SqliteCommand(layout, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' A Nothing cell name or version reaches Row and is stored as SQL NULL there.
        Row("State", "Name", "CellName", "Value", cellName)
        Row("State", "Name", "DBVersion", "Value", dbVersion)
    End Sub

    Private Function Open() As SqliteConnection
        ' Without FailIfMissing the connection creates the file on Open, which the constructor
        ' needs; each caller disposes the connection it gets.
        Dim cn As New SqliteConnection("Data Source=" & Path & ";Version=3")
        cn.Open()
        Return cn
    End Function

    ''' <summary>Inserts one row: column names and values alternate.</summary>
    Function Row(ByVal table As String, ByVal ParamArray namesAndValues() As Object) As AdmDatabase
        ' Integer division pairs the arguments, so an odd trailing element is dropped: 5 arguments
        ' give 2 columns.
        Dim names = Enumerable.Range(0, namesAndValues.Length \ 2).Select(Function(i) "[" & namesAndValues(2 * i) & "]")
        Dim marks = Enumerable.Range(0, namesAndValues.Length \ 2).Select(Function(i) "@p" & i)
        Using cn = Open()
            ' Only the values are bound as parameters; the table and column names go into the SQL
            ' text in brackets.
            Using cmd As New SqliteCommand("INSERT INTO [" & table & "] (" & String.Join(",", names) & ") VALUES (" & String.Join(",", marks) & ")", cn)
                For i = 0 To namesAndValues.Length \ 2 - 1
                    Dim value = namesAndValues(2 * i + 1)
                    ' Stamp is written as "2024-05-01 13:45:00".
                    If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
                    If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
                    ' Nothing becomes DBNull, so the column is stored as NULL.
                    cmd.Parameters.AddWithValue("@p" & i, If(value, DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Returning Me lets the tests chain Row, Tool and OldTool calls onto the constructor.
        Return Me
    End Function

    ''' <summary>A tool of a version 6 database (ToolingSnapshotTable), with more columns if given.</summary>
    Function Tool(ByVal sid As String, ByVal masterId As String, ByVal location As String, ByVal count As Long, ByVal ParamArray more() As Object) As AdmDatabase
        Return Row("ToolingSnapshotTable", New Object() {"Timestamp", Stamp, "SID", sid, "MasterID", masterId, "LastKnownLocation", location, "Present_Count", count, "ADMResult", 0}.Concat(more).ToArray())
    End Function

    ''' <summary>A tool of a version "" or 5 database: one ToolingRegistrySnapshot row a property.</summary>
    Function OldTool(ByVal sid As String, ByVal masterId As String, ByVal location As String, ByVal count As Long, ByVal component1 As String, ByVal interval As Long) As AdmDatabase
        ' Each property is its own row keyed by SID and Timestamp, and the count is stored as
        ' text, so 300 becomes "300".
        Row("ToolingRegistrySnapshot", "SID", sid, "Timestamp", Stamp, "Property", "App_Location", "Value", location)
        Row("ToolingRegistrySnapshot", "SID", sid, "Timestamp", Stamp, "Property", "MasterID", "Value", masterId)
        Row("ToolingRegistrySnapshot", "SID", sid, "Timestamp", Stamp, "Property", "Present_Count", "Value", CStr(count))
        ' The inspection interval goes only on the Component_1 row.
        Return Row("ToolingRegistrySnapshot", "SID", sid, "Timestamp", Stamp, "Property", "Component_1", "Value", component1, "InspectionInterval", interval)
    End Function
End Class
