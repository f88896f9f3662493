''' <summary>
''' Global strings shared across modules: log location, application name, current procedure name,
''' connection strings.
''' </summary>
Module modPublicVars

    Public strPublicLogFileLocation As String
    Public strPublicAppName As String
    Public strPublicProcedureName As String
    Public strPublicConnectionString As String
    Public strPublicSQLConnectionString As String


End Module
