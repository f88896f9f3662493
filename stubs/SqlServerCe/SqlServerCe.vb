' STAND-IN for SQL Server Compact (System.Data.SqlServerCe), which cannot be had on this machine.
' It holds only the members that the two programs call and hands the work on to SQLite through
' Mono.Data.Sqlite. The database is the file named by Data Source (backslashes read as '/').
' Encrypt Database, Password and the other connection keys are accepted and not used: this
' stand-in keeps no encryption.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend Inner As SqliteConnection
        Private Shared ReadOnly objIdle As New Dictionary(Of String, Stack(Of SqliteConnection))
        Private ReadOnly strFile As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim objMatch As Match = Regex.Match(connectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            strFile = objMatch.Groups(1).Value.Trim().Replace("\", "/")
            If strFile <> "" Then strFile = Path.GetFullPath(strFile)
        End Sub

        ''' <summary>Fails when the file is missing, as SQL Server Compact does.</summary>
        Public Sub Open()
            If String.IsNullOrEmpty(strFile) OrElse Not File.Exists(strFile) Then
                Throw New SqlCeException("The database file cannot be found. [ Data Source = " & strFile & " ]")
            End If
            SqlCeDateCollation.Register()
            SyncLock objIdle
                If objIdle.ContainsKey(strFile) AndAlso objIdle(strFile).Count > 0 Then
                    Inner = objIdle(strFile).Pop()
                    Exit Sub
                End If
            End SyncLock
            Inner = New SqliteConnection("Data Source=" & strFile)
            Inner.Open()
            ' SQL Server Compact writes its changes to the file every few seconds rather than at
            ' each statement; SQLite likewise leaves the flushing to the system here.
            Using objPragma As New SqliteCommand("PRAGMA synchronous=OFF; PRAGMA journal_mode=MEMORY", Inner)
                objPragma.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Keeps the SQLite connection for the next Open of the same file, as a pool does.</summary>
        Public Sub Close()
            If Inner Is Nothing Then Exit Sub
            SyncLock objIdle
                If Not objIdle.ContainsKey(strFile) Then objIdle(strFile) = New Stack(Of SqliteConnection)
                objIdle(strFile).Push(Inner)
            End SyncLock
            Inner = Nothing
        End Sub
    End Class

    Public Class SqlCeException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ' SQLite's message, on one line as SQL Server Compact gives it.
        Friend Sub New(ByVal inner As Exception)
            MyBase.New(inner.Message.Replace(vbCr, "").Replace(vbLf, ": ").Trim(), inner)
        End Sub
    End Class

    Public Class SqlCeCommand
        Private ReadOnly strSQL As String
        Private ReadOnly objConnection As SqlCeConnection
        Private ReadOnly objParameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            strSQL = sql
            objConnection = connection
        End Sub

        Public ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return objParameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Dim objAlter As Match = Regex.Match(strSQL, "^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+(\w+)\s", RegexOptions.IgnoreCase)
            If objAlter.Success Then
                ' SQLite keeps any value in any column, so changing a column's type only needs the
                ' column to be there: reading it fails when it is missing.
                Return New SqlCeCommand("SELECT " & objAlter.Groups(2).Value & " FROM " & objAlter.Groups(1).Value & " LIMIT 0", objConnection).ExecuteNonQuery()
            End If
            Try
                Using objCommand As SqliteCommand = MakeCommand()
                    Return objCommand.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex)
            End Try
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Try
                Return New SqlCeDataReader(MakeCommand().ExecuteReader())
            Catch ex As SqliteException
                Throw New SqlCeException(ex)
            End Try
        End Function

        Private Function MakeCommand() As SqliteCommand
            Dim objCommand As New SqliteCommand(Translate(strSQL), objConnection.Inner)
            For Each objParameter As SqliteParameter In objParameters.Items
                objCommand.Parameters.Add(objParameter)
            Next
            Return objCommand
        End Function

        ''' <summary>
        ''' Turns SQL Server Compact's identity column into SQLite's numbered key, and gives new text
        ''' columns case-blind comparison and new datetime columns comparison as dates.
        ''' </summary>
        Private Shared Function Translate(ByVal sql As String) As String
            sql = Regex.Replace(sql, "IDENTITY\s*\(\s*1\s*,\s*1\s*\)", "PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            Dim objAdd As Match = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+\w+\s+ADD\s+\w+\s+(\w+)", RegexOptions.IgnoreCase)
            If objAdd.Success Then
                Select Case objAdd.Groups(1).Value.ToLowerInvariant()
                    Case "datetime"
                        sql &= " COLLATE " & SqlCeDateCollation.CollationName
                    Case "nvarchar", "ntext"
                        sql &= " COLLATE NOCASE"
                End Select
            End If
            Return sql
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly Items As New List(Of SqliteParameter)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Items.Add(New SqliteParameter(parameterName, value))
        End Sub
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly lstNames As New List(Of String)
        Private ReadOnly lstRows As New List(Of Object())
        Private intRow As Integer = -1

        ''' <summary>
        ''' Reads every row at once and lets SQLite go, so that a reader the caller leaves open
        ''' keeps no lock on the file (SQL Server Compact keeps none either).
        ''' </summary>
        Friend Sub New(ByVal reader As SqliteDataReader)
            Using reader
                For i As Integer = 0 To reader.FieldCount - 1
                    lstNames.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim arrValues(reader.FieldCount - 1) As Object
                    For i As Integer = 0 To reader.FieldCount - 1
                        If reader.IsDBNull(i) Then
                            arrValues(i) = DBNull.Value
                        ElseIf reader.GetDataTypeName(i).StartsWith("datetime", StringComparison.OrdinalIgnoreCase) Then
                            ' A datetime column is read from its text, whichever way the date was written.
                            arrValues(i) = SqlCeDateCollation.ToDate(reader.GetString(i))
                        Else
                            arrValues(i) = reader.GetValue(i)
                        End If
                    Next
                    lstRows.Add(arrValues)
                End While
            End Using
        End Sub

        Public Function Read() As Boolean
            intRow += 1
            Return intRow < lstRows.Count
        End Function

        ''' <summary>The column's value, found whatever the case of its name.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim intOrdinal As Integer = lstNames.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If intOrdinal < 0 Then Throw New IndexOutOfRangeException(name)
                Return lstRows(intRow)(intOrdinal)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    ''' <summary>Declared by the programs and not used.</summary>
    Public Class SqlCeCommandBuilder
    End Class

    ''' <summary>
    ''' Compares datetime columns as dates, so that date text such as "12/14/2026" and a date
    ''' written from a Date value match.
    ''' </summary>
    <SqliteFunction(Name:=SqlCeDateCollation.CollationName, FuncType:=FunctionType.Collation)>
    Public Class SqlCeDateCollation
        Inherits SqliteFunction
        Friend Const CollationName As String = "SQLCEDATE"
        Private Shared booRegistered As Boolean

        Friend Shared Sub Register()
            If Not booRegistered Then
                SqliteFunction.RegisterFunction(GetType(SqlCeDateCollation))
                booRegistered = True
            End If
        End Sub

        ''' <summary>Reads ISO text as the engine writes it, else the current culture's date text.</summary>
        Private Shared Function TryDate(ByVal text As String, ByRef value As Date) As Boolean
            Return Date.TryParse(text, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, value) OrElse
                Date.TryParse(text, value)
        End Function

        Friend Shared Function ToDate(ByVal text As String) As Date
            Dim dtValue As Date
            If TryDate(text, dtValue) Then Return dtValue
            Return CDate(text)
        End Function

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Dim dt1, dt2 As Date
            If TryDate(param1, dt1) AndAlso TryDate(param2, dt2) Then Return Date.Compare(dt1, dt2)
            Return String.Compare(param1, param2, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
