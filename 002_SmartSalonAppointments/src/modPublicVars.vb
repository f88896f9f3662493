''' <summary>
''' Holds shared program-wide values. The splash load sets the connection string, app ID, initials,
''' log location, app name and first-run flag, and other code reads them, such as the record-count
''' helpers and LogError.
''' </summary>
Module modPublicVars
    Public strPublicConnectionString As String
    Public strPublicProcedureName As String
    Public strPublicBusinessName As String
    Public strPublicAppID As String
    Public strPublicAppInitials As String
    Public strPublicLogFileLocation As String
    Public strPublicAppName As String
    Public strPublicLoginID As String
    Public strPublicWorkdayStartTime As String
    Public strPublicWorkdayEndTime As String
    Public strPublicCaption As String
    Public strPublicStartupDir As String
    Public strPublicItemType As String
    Public dtPublicApptStartDate As Date
    Public dtPublicApptEndDate As Date
    Public intPublicUniqueIDCounter As Integer
    Public booPublicFirstRun As Boolean

End Module
