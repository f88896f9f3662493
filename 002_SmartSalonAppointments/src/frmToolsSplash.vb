' Prepares the app's start-up splash screen. On load it creates the log folder and points the
' shared connection string at the local encrypted SQL CE file. It also sets the app identity
' globals, seeds a default row into each settings table that is still empty, and shows the
' licensee name and version. GetDB and the assignment of strPublicAppInitials must come before the
' record counts and inserts, because those helpers read both globals. The OK button opens frmMain
' unless booExpired is set, and Close ends the process.
Imports System.Drawing
Imports System.IO
Imports System.Data.SqlServerCe

Public Class frmToolsSplash

#Region " Declarations "
    Dim DateToday As Date
    Dim dtmLeaseRemind As Date
    Dim dtmInstall As Date
    Dim dtmLastRun As Date
    Public booExpired As Boolean
    Public booPassValidation As Boolean
    Public booShowRunButton As Boolean
    Dim booLockProgram As Boolean
    Dim strUnlockCode As String
    Dim strFailMsg As String
    Dim strAppType As String
    Public strServerPath As String
    Public dtmExpireDate As Object
    Public strTransExpireDate As Object
    Dim intMonthNow As Integer
    Dim intMonthExpire As Integer
    Dim intYearExpire As Integer
    Dim intYearNow As Integer
    Dim dtDateToExpire As Date
    Dim dtTrialWareDateToExpire As Date
    Dim dtInitTrialWareDateToExpire As Date
    Dim strAppTitle As String
    Dim strTrialWareDateToExpire As String
    Dim strLockKey As String
    Dim booValidDbConnection As Boolean
    Dim booFirstRun As Boolean
    Dim strOnlineMessage As String
    Dim strHDSerNumber As String
    Dim strSoftwareType As String
    Dim strMultiUser As String
    Dim strDateToExpire As String
    Dim intMultiUser As Integer
    Dim cn As SqlCeConnection
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader
    Dim cb As SqlCeCommandBuilder
#End Region

    Private Sub ShowQuickStart()
        Dim strHelpMessage As String
        strHelpMessage = "Once the application has started, Click Help, Quick Start." & vbCrLf
        strHelpMessage &= "This will give you information to get you up and running quickly."
        MsgBox(strHelpMessage)
        Return
    End Sub

    ''' <summary>
    ''' Always sets single-user values, whatever the database holds; btnOK calls it just before
    ''' frmMain opens.
    ''' </summary>
    Private Sub GetMultiUserAndSoftwareType()
        'Determine multi-user status and number of users
        strMultiUser = "1 user"
        intMultiUser = 1
    End Sub

    ''' <summary>
    ''' Copies the business name only when it is non-empty; otherwise strHDSerNumber keeps its
    ''' earlier value, which starts as Nothing.
    ''' </summary>
    Private Sub GrabHDSerNumber()
        If strPublicBusinessName <> "" Then
            strHDSerNumber = strPublicBusinessName
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless opening the connection or running the query throws, so an empty
    ''' SettingsMain table still counts as valid because the Read result is ignored.
    ''' </summary>
    Private Function ValidDBConnection()
        'Test db connection
        ValidDBConnection = True
        Try
            Dim strSQL As String = "Select ID from SettingsMain"
            Dim cn As SqlCeConnection
            Dim cm As SqlCeCommand
            Dim dr As SqlCeDataReader

            ' This local cn hides the form-level cn field, so the field is never touched here.
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            cm = New SqlCeCommand(strSQL, cn)
            dr = cm.ExecuteReader()

            If dr.Read Then

            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            ValidDBConnection = False
        End Try

    End Function

    ''' <summary>
    ''' Every later database call in this form reads strPublicConnectionString, so this must run
    ''' before GetRecordCount or the Initialize methods.
    ''' </summary>
    Private Sub GetDB()
        'SysafenApps datasource
        strPublicConnectionString = "Data Source=" & "C:\SYSAFENApps\db\SYSAFENApps.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;" & _
        "File Mode=read write;Persist Security Info=False;"
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Records the procedure name so LogError calls made during load can report where they came
        ' from.
        strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The log folder is created first so any error logged by the steps below has somewhere to
        ' go.
        CreateNewFolder("c:\bbtapps\logs")
        GetDB()
        ' The initials "Ap" become part of table names, so the second count and
        ' InitializeSettingsAp both work on SettingsAp.
        strPublicAppID = "g"
        strPublicAppInitials = "Ap"
        strPublicLogFileLocation = "c:\bbtapps\logs"
        strPublicAppName = "Smart Salon Appointments"

        'Initialize settings
        If GetRecordCount("select ID from SettingsMain") < 1 Then
            booPublicFirstRun = True
            InitializeSettings()
        End If
        If GetRecordCount("select ID from Settings" & strPublicAppInitials) < 1 Then
            InitializeSettingsAp()
        End If

        booFirstRun = False
        ' Straight after seeding, BusinessName is the empty string, so the label ends with
        ' "Licensed to: ".
        lblLicensedTo.Text = "This software is Licensed to: " & GetStringSetting("SettingsMain", "BusinessName")
        lblMessage.Text = ""
        ' The validation flags are fixed here, so booExpired stays False and btnOK always goes on
        ' to frmMain.
        booPassValidation = True
        booExpired = False
        Dim objVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        lblVersion.Text = "ver. " & objVersion.FileMajorPart & "." & objVersion.FileBuildPart
        objVersion = Nothing
        Me.Text = "Smart Salon Appointments"
    End Sub

    ''' <summary>
    ''' End stops the process at once, without the usual form closing events.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        End
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If booExpired = True Then
            End
            Return
        End If

        ' Disabling the button stops a second click from running the launch again; the splash
        ' stays open behind frmMain.
        btnOK.Enabled = False
        lblMessage.Text = "Preparing data ..."
        GetMultiUserAndSoftwareType()
        frmMain.Show()

    End Sub

    Private Sub lblWebAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWebAddress.Click
        DisplayURL("http://www.bookingsuite.example")
    End Sub

    ''' <summary>
    ''' Inserts one default row: empty text fields, both tax rates 0, second tax not applied on the
    ''' first, rounding to 2 places, and tax names Tax1 and Tax2. Errors are logged and not
    ''' rethrown, so loading carries on.
    ''' </summary>
    Private Sub InitializeSettings()
        Dim cn As New SqlCeConnection
        Try
            Dim cm As New SqlCeCommand
            Dim strSQL As String

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            'Settings table for main
            strSQL = "Insert into SettingsMain ("
            strSQL &= "BusinessName, "
            strSQL &= "Street, "
            strSQL &= "City, "
            strSQL &= "State, "
            strSQL &= "PostalCode, "
            strSQL &= "Phone, "
            strSQL &= "Fax, "
            strSQL &= "EmailAddress, "
            strSQL &= "Website, "
            strSQL &= "Tax1Rate, "
            strSQL &= "Tax2Rate, "
            strSQL &= "SecondTaxApplyOnFirstTax, "
            strSQL &= "RoundingDecimalPlaces, "
            strSQL &= "Tax1Name, "
            strSQL &= "Tax2Name "
            strSQL &= ")VALUES ("
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "'',"
            strSQL &= "0,"
            strSQL &= "0,"
            strSQL &= "0,"
            strSQL &= "2,"
            strSQL &= "'Tax1',"
            strSQL &= "'Tax2'"
            strSQL &= ")"

            cm = New SqlCeCommand(strSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()

        Catch ex As Exception
            ' cn was built with New before the Try, so Close has an object to act on even if the
            ' failure came before the reassignment.
            cn.Close()
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' The default row sets Sunday as the first day of the week, turns on the three display flags,
    ''' and sets employee schedules off and TimeOffColor to 0.
    ''' </summary>
    Private Sub InitializeSettingsAp()
        Dim cn As New SqlCeConnection
        Try
            Dim cm As New SqlCeCommand
            Dim strSQL As String

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            'Settings tables for SmartAppointments
            strSQL = "Insert into Settings" & strPublicAppInitials & " ("
            strSQL &= "FirstDayOfWeek, "
            strSQL &= "RoundedCorners, "
            strSQL &= "GradientBackground, "
            strSQL &= "AutoSizeColumns, "
            strSQL &= "UseEmployeeSchedule, "
            strSQL &= "TimeOffColor "
            strSQL &= ")VALUES ("
            strSQL &= "'Sunday',"
            strSQL &= "1,"
            strSQL &= "1,"
            strSQL &= "1,"
            strSQL &= "0,"
            strSQL &= "0"
            strSQL &= ")"

            cm = New SqlCeCommand(strSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()

        Catch ex As Exception
            cn.Close()
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Class
