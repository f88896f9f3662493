' Helpers that create a SQL Server Compact table and add or retype its columns, plus a file logger
' and small utilities. Each schema helper opens its own connection from strPublicConnectionString,
' runs one DDL statement and closes it, so that string must be set first. Failures are not
' rethrown: the helper stores its own method name in strPublicProcedureName and passes the message
' to LogError. LogError builds its file path from strPublicLogFileLocation and strPublicAppName,
' so those must also be set before anything can be logged.
Imports System.Data.SqlServerCe
Imports System.IO

Module modUtils

    ''' <summary>
    ''' Blocks the calling thread for the given number of seconds, converted to milliseconds (2
    ''' becomes 2000), and always returns 0.
    ''' </summary>
    Function PauseTime(ByVal Seconds As Long)
        PauseTime = 0 'initialize the return value
        System.Threading.Thread.Sleep(Seconds * 1000)
    End Function

    ''' <summary>
    ''' Creates a table whose only column is ID, an identity that starts at 1 and steps by 1. The
    ''' field helpers below then add the remaining columns one statement at a time.
    ''' </summary>
    Sub CreateTable(ByVal TableName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "CREATE TABLE " & TableName & " ("
            CmdString = CmdString & "ID INTEGER IDENTITY(1,1) NOT NULL "
            CmdString = CmdString & ")"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            ' The error path closes the connection too, so a failed statement does not leave it
            ' open; the caller gets no exception and learns of the failure only through the log.
            Cn2.Close()
            ' GetCurrentMethod().Name yields "CreateTable" here, so the log line reads
            ' "modUtils:CreateTable: " followed by the exception message.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils:" & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a NUMERIC column with no precision or scale given, leaving both to the engine's
    ''' defaults.
    ''' </summary>
    Sub NumericField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " NUMERIC"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a NUMERIC(18,5) column: 18 digits in all, 5 after the point, so up to 13 before it,
    ''' e.g. 1234567890123.12345.
    ''' </summary>
    Sub NumericDecimalField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " NUMERIC(18,5)"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a column of the money type.
    ''' </summary>
    Sub CurrencyField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " money"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' FieldLength defaults to 50, so TextField("T", "Name") runs "ALTER TABLE T ADD Name
    ''' NVarChar(50)".
    ''' </summary>
    Sub TextField(ByVal TableName As String, ByVal FieldName As String, Optional ByVal FieldLength As Integer = 50)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " NVarChar(" & (FieldLength) & ")"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a bit column to hold True/False values.
    ''' </summary>
    Sub BooleanField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " bit"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a datetime column.
    ''' </summary>
    Sub DateField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " datetime"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Adds an NTEXT column for long text with no fixed length.
    ''' </summary>
    Sub MemoField(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ADD " & FieldName & " NTEXT"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()

        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Changes an existing column to NUMERIC(18,5), the same type NumericDecimalField creates, so
    ''' older columns match newly added ones.
    ''' </summary>
    Sub ChangeNumericScale(ByVal TableName As String, ByVal FieldName As String)
        Dim Cn2 As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim Cm2 As SqlCeCommand
            Dim CmdString As String

            Cn2.Open()
            CmdString = "ALTER TABLE " & TableName & " ALTER COLUMN " & FieldName & " NUMERIC(18,5)"
            Cm2 = New SqlCeCommand(CmdString, Cn2)
            Cm2.ExecuteNonQuery()
            Cn2.Close()
        Catch ex As Exception
            Cn2.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub
    ''' <summary>
    ''' Appends one line, "timestamp - version - message", to the application's log file. Every
    ''' exception is caught and dropped, so a logging failure never reaches the code that called it.
    ''' </summary>
    Sub LogError(ByVal ErrorMessage As String)
        Dim filePath As String
        Dim dirPath As String
        Dim version As String

        With FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location)
            version = "ver. " & .FileMajorPart & "." & .FileBuildPart
        End With

        dirPath = strPublicLogFileLocation & "\"
        ' With location "C:\Logs" and app name "App", the file becomes "C:\Logs\App LogFile.log".
        filePath = strPublicLogFileLocation & "\" & strPublicAppName & " LogFile.log"

        Dim dirInfo As DirectoryInfo = New DirectoryInfo(dirPath)
        ' An existing file is opened in Append mode, so earlier entries are kept.
        If System.IO.File.Exists(filePath) Then
            Try
                Dim fs1 As FileStream
                Dim sw1 As StreamWriter
                fs1 = New FileStream(filePath, _
                 FileMode.Append, FileAccess.Write)
                sw1 = New StreamWriter(fs1)
                sw1.WriteLine(Date.Now & " - " & version & " - " & ErrorMessage)
                sw1.Close()
                fs1.Close()
            Catch ex As DirectoryNotFoundException
            Catch ex As FileNotFoundException
            Catch ex As Exception
            End Try
        Else
            Try
                Dim fs1 As FileStream
                Dim sw1 As StreamWriter
                ' Creates the folder first so File.Create does not fail on a missing directory;
                ' CreateDirectory does nothing if the folder already exists.
                dirInfo = System.IO.Directory.CreateDirectory(dirInfo.FullName)
                fs1 = File.Create(filePath)
                sw1 = New StreamWriter(fs1)
                sw1.WriteLine(Date.Now & " - " & version & " - " & ErrorMessage)
                sw1.Close()
                fs1.Close()
            Catch ex As FileNotFoundException
            Catch ex As DirectoryNotFoundException
            Catch ex As Exception
            End Try
        End If
    End Sub

    Sub LogInfo(ByVal message As String)
        Try

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Path is untyped and creation is skipped when the folder exists; unlike the helpers above,
    ''' any exception here goes straight to the caller.
    ''' </summary>
    Sub CreateNewFolder(ByVal Path)
        If Not System.IO.Directory.Exists(Path) Then
            System.IO.Directory.CreateDirectory(Path)
        End If
    End Sub


End Module
