' Builds the shared fixture for the update tool tests. Each test gets a new temp folder whose
' nested database file already holds SettingsMain, and the tool's global connection, log and
' app-name variables are pointed at it. The module also reads back the log and the schema.
' Parallel runs are turned off because those globals are shared by every test.
Imports System.IO
Imports Mono.Data.Sqlite
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A new working folder holding a starting database at the programs' fixed path, as the README
''' makes it: SettingsMain with its ID column.
''' </summary>
Module TestDatabase
    Public Const FixedPath As String = "C:/SYSAFENApps/db/SYSAFENApps.sdf"

    Function NewWorkFolder() As String
        ' A GUID in the name keeps each test's folder apart from any earlier run.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "elretro-tests-" & Guid.NewGuid().ToString("N"))
        ' Creates the folders the database file needs; opening the SQLite connection below then
        ' creates the file itself.
        Directory.CreateDirectory(Path.Combine(strFolder, Path.GetDirectoryName(FixedPath)))
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(strFolder, FixedPath))
            cn.Open()
            Using cm As New SqliteCommand("CREATE TABLE SettingsMain (ID INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", cn)
                cm.ExecuteNonQuery()
            End Using
        End Using
        Return strFolder
    End Function

    ''' <summary>Points the tool's shared variables at the folder's database and a log of its own.</summary>
    Sub UseFolder(ByVal strFolder As String)
        ' The tool's own form of connection string, with its encryption keywords; the tests'
        ' direct reads use a plain Data Source instead.
        strPublicConnectionString = "Data Source=" & Path.Combine(strFolder, FixedPath) & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=read write;Persist Security Info=False;"
        strPublicLogFileLocation = Path.Combine(strFolder, "logs")
        strPublicAppName = "Tests"
    End Sub

    Function LogLines() As String()
        ' E.g. location "folder/logs" and app name "Tests" give "folder/logs\Tests LogFile.log".
        Dim strFile As String = strPublicLogFileLocation & "\" & strPublicAppName & " LogFile.log"
        ' No file means nothing was logged, so an empty array lets Assert.Empty pass.
        If Not File.Exists(strFile) Then Return New String() {}
        Return File.ReadAllLines(strFile)
    End Function

    ''' <summary>Each column of each table, "Table.Column type", from SQLite's own catalogue.</summary>
    Function Schema(ByVal strDatabase As String) As List(Of String)
        Dim lstColumns As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & strDatabase)
            cn.Open()
            Dim lstTables As New List(Of String)
            ' sqlite_sequence is SQLite's own bookkeeping for AUTOINCREMENT keys and would
            ' otherwise appear in every schema.
            Using cm As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name <> 'sqlite_sequence' ORDER BY name", cn)
                Using dr = cm.ExecuteReader()
                    While dr.Read()
                        lstTables.Add(dr.GetString(0))
                    End While
                End Using
            End Using
            For Each strTable In lstTables
                Using cm As New SqliteCommand("PRAGMA table_info(" & strTable & ")", cn)
                    Using dr = cm.ExecuteReader()
                        While dr.Read()
                            ' Fields 1 and 2 of table_info are the column name and its declared
                            ' type as written, e.g. "T.Code NVarChar(10)".
                            lstColumns.Add(strTable & "." & dr.GetString(1) & " " & dr.GetString(2))
                        End While
                    End Using
                End Using
            Next
        End Using
        Return lstColumns
    End Function
End Module
