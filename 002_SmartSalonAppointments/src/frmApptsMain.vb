' Shows bookings from the AppointmentsMain table, whose name is prefixed with
' strPublicAppInitials, on a Gravitybox Schedule control. The day view has one column per
' employee; the week and month views cover date ranges. Load checks the workday settings and
' configures the control, then RefreshGrid runs LoadRooms before LoadSchedule, because each
' booking finds its column through GetEmployeeSortIndex. Fields such as strRefID, dtStartTime,
' intLength and strRoomMoveTo carry values from the control's Before events to its After events,
' which write moves, resizes and removals back to the table. Removals and moves only set Deleted=1
' on old rows, and the loading queries skip those rows.
Imports Gravitybox
Imports Gravitybox.Objects
Imports Gravitybox.Objects.EventArgs
Imports Gravitybox.Controls
Imports System.Data.SqlServerCe
Public Class frmApptsMain
    ''' <summary>
    ''' Holds "DayView", "WeekView" or "MonthView". SetupView, LoadSchedule, RefreshGrid and the
    ''' mouse and edit handlers compare against these exact strings, and only "DayView" reloads
    ''' employee columns or lets the edit handlers run.
    ''' </summary>
    Dim strViewType As String
    Dim strDayName As String
    ''' <summary>
    ''' Text form of the date being written in SetTimeOff, cut down by ParseDate to the part before
    ''' the first space.
    ''' </summary>
    Dim strDateClicked As String
    Dim strCategory As String
    ''' <summary>
    ''' Employee name whose column SetTimeOff looks up through GetEmployeeSortIndex; the add
    ''' handlers reset it to an empty string.
    ''' </summary>
    Dim strRoomClicked As String
    Dim intLength As Integer
    ''' <summary>
    ''' Running index handed to AppointmentCollection.Add. LoadSchedule restarts it at 0 and adds 1
    ''' per booking; the click and double-click handlers overwrite it with the index of the booking
    ''' under the pointer.
    ''' </summary>
    Dim intApptIndex As Integer
    ''' <summary>
    ''' Next key for ColoredAreaCollection.Add. LoadSchedule resets it to 0, and the two
    ''' ColorEmployees methods add 1 after each area, so keys stay distinct until the next reset.
    ''' </summary>
    Dim intColoredAreaCollection As Integer
    Dim intRoomIndex As Integer
    ''' <summary>
    ''' Packed colour read from the TimeOffColor setting in SetupAppearance, written as the cell
    ''' colour of rows that SetTimeOff creates.
    ''' </summary>
    Dim intTimeOffColor As Integer
    Dim intCellColor As Integer
    Dim intLengthClicked As Integer
    ''' <summary>
    ''' The date the grid is built around. The day view matches StartDate against it, and the week
    ''' and month views pass it to GetWeekMonthViewDates. Load sets it to today, the calendar sets
    ''' it to the picked day, and a move sets it to the moved row's StartDate.
    ''' </summary>
    Public dtStartDate As Date
    ''' <summary>
    ''' Start time of the booking last clicked, resized or moved. BeforeAppointmentResize and
    ''' BeforeAppointmentMove fill it with the proposed time so that the matching After handler can
    ''' write it.
    ''' </summary>
    Public dtStartTime As Date
    Dim intCustomerID As Integer
    Dim strStartTimeClicked As String
    ''' <summary>
    ''' Set True on load and False when BeforeAppointmentAdd finds no recorded start time.
    ''' </summary>
    Dim booSuccessfullDoubleClick As Boolean
    ''' <summary>
    ''' Read from the GradientBackground setting; when True, LoadSchedule gives every booking a
    ''' horizontal gradient.
    ''' </summary>
    Dim booGradientBackground As Boolean
    ''' <summary>
    ''' Read from the RoundedCorners setting; when True, LoadSchedule draws every booking with
    ''' rounded corners.
    ''' </summary>
    Dim booRoundedCorners As Boolean
    ''' <summary>
    ''' Reset to False by RefreshGrid; LoadRooms sets it True when the UseEmployeeSchedule branch
    ''' adds a column.
    ''' </summary>
    Dim booEmployeesWorkingToday As Boolean
    Dim booDeleteTimeOff As Boolean
    Dim booWritedblgleAppt As Boolean
    ''' <summary>
    ''' While True, BeforeAppointmentRemove and AfterAppointmentRemove return early, so removals
    ''' during that time are not written to the table. SetTimeOff sets it before reloading, and the
    ''' calendar handler clears it after its reload.
    ''' </summary>
    Dim booCalendarClicked As Boolean
    Dim booFromSchedTimeEdit As Boolean
    Dim booAutoSizeColumns As Boolean
    Public strRoom As String
    ''' <summary>
    ''' Column text of the move target, captured in BeforeAppointmentMove and written as the room of
    ''' the copy in AfterAppointmentMove.
    ''' </summary>
    Dim strRoomMoveTo As String
    Public intEmployeeID As Integer
    Dim strMovePhone As String
    Public intDurationAdd As Integer
    Public intCustomerIDAdd As Integer
    Public intService1IDAdd As Integer
    Public strService1NameAdd As String
    Public intServiceCategory1ID As Integer
    Public strClientName As String
    ''' <summary>
    ''' Set to "Add" before frmApptsEdit is shown from the grid, and cleared after the edit-form
    ''' call in Schedule1_BeforeEdit.
    ''' </summary>
    Public strButtonClicked As String
    ''' <summary>
    ''' Key of the booking being acted on. Each grid Appointment is added with its row's RefID as
    ''' key, so this value ties a grid item to its AppointmentsMain row for the update and delete
    ''' statements.
    ''' </summary>
    Public strRefID As String
    Public booSetTimeOff As Boolean
    ''' <summary>
    ''' False while RefreshGrid rebuilds the grid and True afterwards (and again on a double-click),
    ''' so BeforeAppointmentAdd only runs its start-time handling outside a reload.
    ''' </summary>
    Public booLoadAddForm As Boolean


    ''' <summary>
    ''' The order matters here: the workday settings are checked before anything reads them, then
    ''' GetFirstDayOfWeek, SetupAppearance and SetupView configure the control before RefreshGrid
    ''' fills it. dtStartDate must be set before SetupCaption and RefreshGrid read it.
    ''' </summary>
    Private Sub frmApptsMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pressing Esc triggers btnClose, which closes the form.
        Me.CancelButton = Me.btnClose
        ' Prefixing "" makes a Nothing result compare equal to the empty string.
        Dim strTime As String = "" & modUtils.GetStringSetting("SettingsMain", "WorkdayStartTime")
        If strTime = "" Then
            ' Writes 8:00 AM and 6:00 PM into SettingsMain, so the StartTime read below finds a
            ' value.
            Call WriteGenericStartEndTime()
        End If
        ' Without an end time, the form reports the problem and closes before the grid is
        ' configured or loaded.
        If IsDBNull(modUtils.GetStringSetting("SettingsMain", "WorkdayEndTime")) Or modUtils.GetStringSetting("SettingsMain", "WorkdayEndTime") = "" Then
            MsgBox("Invalid Workday EndTime.  Please change by clicking Tools/Settings", MsgBoxStyle.OkOnly)
            Me.Close()
            Exit Sub
        End If
        Me.Schedule1.StartTime = modUtils.GetStringSetting("SettingsMain", "WorkdayStartTime")
        ' The 9-hour default is kept only when the WorkdayLength setting comes back as DBNull.
        Me.Schedule1.DayLength = 9
        If Not IsDBNull(modUtils.GetNumberSetting("SettingsMain", "WorkdayLength")) Then
            ' One hour is added to the stored length. For example, a WorkdayLength of 10 gives a
            ' DayLength of 11, so a day starting at 8:00 AM is shown through 7:00 PM.
            Me.Schedule1.DayLength = modUtils.GetNumberSetting("SettingsMain", "WorkdayLength") + 1
        End If
        Me.strViewType = "DayView"
        Call Me.GetFirstDayOfWeek()
        Call Me.SetupAppearance()
        Call Me.SetupView()
        Schedule1.ViewMode = Gravitybox.Controls.Schedule.ViewModeConstants.Day
        ' Default booking length in minutes until a click, resize or move sets it.
        Me.intLength = 60
        booSuccessfullDoubleClick = True
        ' The grid opens on today; the same day becomes the control's MinDate a few lines below.
        Me.dtStartDate = CStr(Date.Today)
        ' Fills strDayName with the English day name; LoadRooms later recomputes it from
        ' dtStartDate.
        Me.strDayName = CStr(Me.DayName(Me.dtStartDate))
        Me.MonthCalendar1.TodayDate = Date.Today
        Me.MonthCalendar1.MaxSelectionCount = 1
        ' MinDate starts at today and moves to the picked date in MonthCalendar1_DateChanged.
        Me.Schedule1.MinDate = Date.Today
        Call Me.SetupCaption()
        Call Me.RefreshGrid()

    End Sub

    ''' <summary>
    ''' Clears every booking from the grid and reloads rows of the current view from
    ''' AppointmentsMain. Each row becomes an Appointment keyed by its RefID and placed in the
    ''' column that GetEmployeeSortIndex gives for its EmployeeName, so the columns must already
    ''' exist in NotebookSortOrder order.
    ''' </summary>
    Private Sub LoadSchedule()


        Me.Schedule1.AutoRedraw = True
        Me.Schedule1.AppointmentCollection.Clear()
        ' Both counters restart so that the indexes and coloured-area keys of this load begin at
        ' 0.
        Me.intApptIndex = 0
        Me.intColoredAreaCollection = 0

        If Me.strViewType = "DayView" Then

            Dim objConn As SqlCeConnection
            Try


                Dim objCmd As SqlCeCommand
                Dim objDR As SqlCeDataReader
                Dim sql As String
                ' The table name is built from strPublicAppInitials. Only rows whose StartDate
                ' equals the shown day and whose Deleted flag is 0 are read.
                sql = "select * from " & modPublicVars.strPublicAppInitials & "AppointmentsMain where StartDate = @StartDate and Deleted =0"

                objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
                objConn.Open()
                objCmd = New SqlCeCommand(sql, objConn)
                ' The date is passed as text produced by CStr.
                objCmd.Parameters.AddWithValue("@StartDate", CStr(Me.dtStartDate))
                objDR = objCmd.ExecuteReader

                Dim strCellContents As String
                Dim objItem As Appointment
                Dim objRoomItem As Room

                ' Redraw stays off while bookings are added and is turned back on, with a Refresh,
                ' after either branch finishes.
                Me.Schedule1.AutoRedraw = False
                Do While objDR.Read
                    ' GetEmployeeSortIndex turns the employee's NotebookSortOrder into a
                    ' zero-based column position. For example, order 3 gives
                    ' RoomCollection.Item(2), the third column LoadRooms added. It opens its own
                    ' connection for every row read.
                    objRoomItem = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(objDR("EmployeeName")))

                    ' The day view places every booking on dtStartDate itself, since the query
                    ' matched only that day.
                    objItem = Me.Schedule1.AppointmentCollection.Add( _
                    CStr(objDR("RefID")), _
                    Me.dtStartDate, _
                    objRoomItem, _
                     Me.ParseTime(objDR("StartTime")), _
                    CInt(objDR("Length")), Me.intApptIndex)
                    ' strCellContents is filled from Service1Name but is not used afterwards in
                    ' this loop.
                    strCellContents = objDR("Service1Name") & vbCrLf
                    objItem.Subject = "" & objDR("ServiceDescription")
                    ' CellColor holds a packed ARGB integer. A missing value makes Val return 0,
                    ' which FromArgb turns into fully transparent black.
                    objItem.Appearance.BackColor = System.Drawing.Color.FromArgb(Val("" & objDR("CellColor")))
                    If booGradientBackground = True Then
                        objItem.Appearance.BackGradientStyle = GradientStyleConstants.Horizontal
                    End If
                    If booRoundedCorners = True Then
                        objItem.Appearance.IsRound = True
                    End If
                    ' Indexes run 0, 1, 2 and so on, in reader order.
                    Me.intApptIndex = Me.intApptIndex + 1
                Loop
                objDR.Close()
                objConn.Close()

            Catch ex As Exception
                ' On failure the connection is closed and the error is logged rather than shown.
                ' Bookings added before the failure stay on the grid, and the redraw below still
                ' runs.
                If objConn IsNot Nothing Then objConn.Close()
                modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
                Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        ElseIf Me.strViewType = "WeekView" Or Me.strViewType = "MonthView" Then

            ' The BETWEEN bounds below are read from modPublicVars.dtPublicApptStartDate and
            ' dtPublicApptEndDate after this call receives dtStartDate and the view type.
            Call modUtilsAppts.GetWeekMonthViewDates(Me.dtStartDate, Me.strViewType)

            Dim objConn As SqlCeConnection
            Try


                Dim objCmd As SqlCeCommand
                Dim objDR As SqlCeDataReader
                Dim sql As String

                ' BETWEEN includes both ends, so bookings on the first and the last day of the
                ' range are loaded.
                sql = "select * from " & modPublicVars.strPublicAppInitials & "AppointmentsMain where StartDate BETWEEN @StartDate and @EndDate AND Deleted =0"


                objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
                objConn.Open()
                objCmd = New SqlCeCommand(sql, objConn)
                objCmd.Parameters.AddWithValue("@StartDate", CStr(modPublicVars.dtPublicApptStartDate))
                objCmd.Parameters.AddWithValue("@EndDate", CStr(modPublicVars.dtPublicApptEndDate))
                objDR = objCmd.ExecuteReader

                Dim strCellContents As String
                Dim objItem As Appointment
                Dim objRoomItem As Room

                Me.Schedule1.AutoRedraw = False
                Do While objDR.Read
                    objRoomItem = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(objDR("EmployeeName")))
                    objItem = Me.Schedule1.AppointmentCollection.Add( _
                    CStr(objDR("RefID")), _
                    CDate(objDR("StartDate")), _
                    objRoomItem, _
                     Me.ParseTime(objDR("StartTime")), _
                    CInt(objDR("Length")), Me.intApptIndex)
                    strCellContents = objDR("Service1Name") & vbCrLf
                    objItem.Subject = "" & objDR("ServiceDescription")
                    objItem.Appearance.BackColor = System.Drawing.Color.FromArgb(Val("" & objDR("CellColor")))
                    If booGradientBackground = True Then
                        objItem.Appearance.BackGradientStyle = GradientStyleConstants.Horizontal
                    End If
                    If booRoundedCorners = True Then
                        objItem.Appearance.IsRound = True
                    End If


                    Me.intApptIndex = Me.intApptIndex + 1
                Loop
                objDR.Close()
                objConn.Close()

            Catch ex As Exception
                If objConn IsNot Nothing Then objConn.Close()
                modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
                Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        End If

        ' Runs on every path through this method, including after a logged failure, so the control
        ' is never left with redraw switched off.
        Me.Schedule1.AutoRedraw = True
        Me.Schedule1.Refresh()

    End Sub


    ''' <summary>
    ''' Rebuilds the employee columns for the current day. Only employees flagged in
    ''' IncludeInApptNotebook&lt;initials&gt; whose AppID contains strPublicAppID are listed, in
    ''' NotebookSortOrder&lt;initials&gt; order, the order GetEmployeeSortIndex places bookings by.
    ''' </summary>
    Private Sub LoadRooms()
        ' Column keys restart at 1 on every load.
        Me.intRoomIndex = 0
        ' strDayName is refreshed from the shown date here; the ColorEmployees methods build
        ' column names such as MondayWork from it.
        Me.strDayName = CStr(Me.GetDayName(Me.dtStartDate))
        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            ' The flag and sort-order column names carry strPublicAppInitials as a suffix, so each
            ' application reads its own flag and order from EmployeesMain.
            sql = "select * from EmployeesMain where AppID LIKE @AppID and IncludeInApptNotebook" & modPublicVars.strPublicAppInitials & "=1 order by NotebookSortOrder" & modPublicVars.strPublicAppInitials
            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@AppID", "%" & modPublicVars.strPublicAppID & "%")
            objDR = objCmd.ExecuteReader


            ' The old columns are cleared only after the query has opened; a failure before this
            ' point leaves the previous columns in place.
            Me.Schedule1.RoomCollection.Clear()


            ' With UseEmployeeSchedule on, a column is added only when strDayName is one of the
            ' seven English names GetDayName returns, and booEmployeesWorkingToday is then set.
            If modUtils.GetBooleanSetting("Settings" & modPublicVars.strPublicAppInitials, "UseEmployeeSchedule") = True Then
                Do While objDR.Read
                    If Me.strDayName = "Sunday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Monday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Tuesday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Wednesday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Thursday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Friday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    ElseIf Me.strDayName = "Saturday" Then
                        Me.booEmployeesWorkingToday = True
                        Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                        Me.intRoomIndex = Me.intRoomIndex + 1
                    End If

                Loop
            Else
                ' Column keys run 1, 2, 3 and so on, in NotebookSortOrder order.
                Do While objDR.Read
                    Me.Schedule1.RoomCollection.Add((Me.intRoomIndex + 1), "" & objDR("FullName"))
                    Me.intRoomIndex = Me.intRoomIndex + 1
                Loop
            End If
            ' Reached only when the reads succeed; a failure is logged, and the connection is not
            ' closed in the Catch.
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid: in the day view the employee columns first, then the bookings for every
    ''' view. booLoadAddForm stays False for the whole rebuild, so BeforeAppointmentAdd skips its
    ''' start-time handling during the reload.
    ''' </summary>
    Public Sub RefreshGrid()
        Me.booLoadAddForm = False
        Me.booEmployeesWorkingToday = False
        If Me.strViewType = "DayView" Then
            ' Week and month views keep the columns from the last day-view load.
            Call Me.LoadRooms()
        End If

        Call Me.LoadSchedule()
        Me.booLoadAddForm = True

    End Sub
    ''' <summary>
    ''' Any setting other than Monday to Saturday, including an empty or missing one, makes Sunday
    ''' the first day of the week.
    ''' </summary>
    Private Sub GetFirstDayOfWeek()
        Dim strDefaultDayOfWeek As String = modUtils.GetStringSetting("Settings" & modPublicVars.strPublicAppInitials, "FirstDayOfWeek")
        If strDefaultDayOfWeek = "Monday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Monday

        ElseIf strDefaultDayOfWeek = "Tuesday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Tuesday

        ElseIf strDefaultDayOfWeek = "Wednesday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Wednesday

        ElseIf strDefaultDayOfWeek = "Thursday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Thursday

        ElseIf strDefaultDayOfWeek = "Friday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Friday

        ElseIf strDefaultDayOfWeek = "Saturday" Then
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Saturday
        Else
            Me.Schedule1.FirstDayOfWeek = DayOfWeek.Sunday
        End If
    End Sub

    ''' <summary>
    ''' A strViewType outside the three known strings leaves ViewMode unchanged.
    ''' </summary>
    Private Sub SetupView()
        If Me.strViewType = "DayView" Then
            Me.Schedule1.ViewMode = Gravitybox.Controls.Schedule.ViewModeConstants.Day
        ElseIf Me.strViewType = "WeekView" Then
            Me.Schedule1.ViewMode = Gravitybox.Controls.Schedule.ViewModeConstants.Week
        ElseIf Me.strViewType = "MonthView" Then
            Me.Schedule1.ViewMode = Gravitybox.Controls.Schedule.ViewModeConstants.Month
        End If

    End Sub
    ''' <summary>
    ''' Sets the caption of frmMain, not this form, with dtStartDate in the current culture's long
    ''' date format.
    ''' </summary>
    Private Sub SetupCaption()
        frmMain.Text = modPublicVars.strPublicCaption & " - Appointment Notebook for -- " & Format(Me.dtStartDate, "Long Date")
    End Sub
    ''' <summary>
    ''' Weekday with Sunday first returns 1 to 7, which is mapped to English day names. Column names
    ''' such as MondayStartTime are built from these names, so they must match the EmployeesMain
    ''' columns exactly.
    ''' </summary>
    Private Function GetDayName(ByVal OnlineDate As Date)
        Dim getday As String = ""
        If Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 1 Then
            getday = "Sunday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 2 Then
            getday = "Monday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 3 Then
            getday = "Tuesday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 4 Then
            getday = "Wednesday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 5 Then
            getday = "Thursday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 6 Then
            getday = "Friday"
        ElseIf Weekday(OnlineDate, FirstDayOfWeek.Sunday) = 7 Then
            getday = "Saturday"
        End If
        Return getday
    End Function
    ''' <summary>
    ''' Uses the same mapping as GetDayName; Load calls this one and LoadRooms the other, and both
    ''' results go into strDayName.
    ''' </summary>
    Public Function DayName(ByVal DateToTranslate As Date)
        Dim strDayName As String = ""
        If Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 1 Then
            strDayName = "Sunday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 2 Then
            strDayName = "Monday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 3 Then
            strDayName = "Tuesday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 4 Then
            strDayName = "Wednesday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 5 Then
            strDayName = "Thursday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 6 Then
            strDayName = "Friday"
        ElseIf Weekday(DateToTranslate, FirstDayOfWeek.Sunday) = 7 Then
            strDayName = "Saturday"
        End If
        Return strDayName
    End Function
    ''' <summary>
    ''' Fills txtServiceDescription with the row whose RefID equals strRefID. It lists the time, the
    ''' employee, a separator line, the client, the first service, and then each further service
    ''' whose name is not blank. The query does not filter on Deleted.
    ''' </summary>
    Private Sub PopulateServiceBox()
        Dim strServiceDescription As String = ""

        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select * from " & modPublicVars.strPublicAppInitials & "AppointmentsMain where RefID=@RefID"

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@RefID", "" & Me.strRefID)
            objDR = objCmd.ExecuteReader

            Dim strPhoneAreaCode As String


            ' If no row matches, or the query fails, strServiceDescription stays empty, and the
            ' box is cleared by the assignment after the Try.
            If objDR.Read = True Then

                strServiceDescription = strServiceDescription + "Time: " & Me.ParseTime(objDR("StartTime")) & vbCrLf
                strServiceDescription = strServiceDescription + "Employee: " & objDR("EmployeeName") & vbCrLf
                strServiceDescription = strServiceDescription & "------------------------------" & vbCrLf
                strServiceDescription = strServiceDescription + "Client: " & objDR("CustomerName") & vbCrLf
                strPhoneAreaCode = "" & objDR("Phone")
                strServiceDescription = strServiceDescription + (objDR("Service1Name") & vbCrLf)
                ' Trim together with the "" prefix treats DBNull, empty and all-space names alike,
                ' so those services are left out.
                If Not Trim("" & objDR("Service2Name")) = "" Then
                    strServiceDescription = strServiceDescription + "" & objDR("Service2Name") & vbCrLf
                End If
                If Not Trim("" & objDR("Service3Name")) = "" Then
                    strServiceDescription = strServiceDescription + "" & objDR("Service3Name") & vbCrLf
                End If
                If Not Trim("" & objDR("Service4Name")) = "" Then
                    strServiceDescription = strServiceDescription + "" & objDR("Service4Name") & vbCrLf
                End If
                If Not Trim("" & objDR("Service5Name")) = "" Then
                    strServiceDescription = strServiceDescription + "" & objDR("Service5Name") & vbCrLf
                End If


            End If
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

        ' This assignment runs after the Try on every path, so the box always reflects the latest
        ' attempt, even a failed one.
        Me.txtServiceDescription.Text = strServiceDescription
    End Sub
    Private Sub Schedule1_ValidateAppointmentRemove(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AfterBaseObjectEventArgs)

        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = ""

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objDR = objCmd.ExecuteReader

            If objDR.Read = True Then
                If objDR("ServiceDescDisplay") = "Time Off" Then
                    booDeleteTimeOff = True
                Else
                    booDeleteTimeOff = False
                End If
            End If
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub
    Private Sub Schedule1_ScheduleItemClick(ByVal ItemIndex As Long, ByVal Button As Integer, ByVal Shift As Integer)
        Me.txtServiceDescription.Text = Me.Schedule1.AppointmentCollection.IndexOf(CStr(ItemIndex)).ToString
        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = ""

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objDR = objCmd.ExecuteReader

            If objDR.Read = True Then
                Call Me.PopulateServiceBox()
            End If
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Opens frmApptsEdit as a modal dialog and clears strButtonClicked once the dialog closes.
    ''' </summary>
    Private Sub Schedule1_BeforeEdit(ByVal Index As Long, ByVal Cancel As Boolean)
        Cancel = True
        frmApptsEdit.ShowDialog()
        Me.strButtonClicked = ""

    End Sub
    ''' <summary>
    ''' Clears every coloured area, then shades in light grey the whole column of each listed
    ''' employee whose Work flag for strDayName is false. The flag's column name is built from
    ''' strDayName, for example TuesdayWork, so strDayName must be set first.
    ''' </summary>
    Private Sub ColorEmployeesDayOff()
        Dim objRoomItem As Room
        Me.Schedule1.ColoredAreaCollection.Clear()

        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select * from EmployeesMain where AppID LIKE @AppID and IncludeInApptNotebook" & modPublicVars.strPublicAppInitials & "=1 order by LastName"

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@AppID", "%" & modPublicVars.strPublicAppID & "%")
            objDR = objCmd.ExecuteReader

            Do While objDR.Read
                ' Columns are found by name through GetEmployeeSortIndex, so the LastName order of
                ' this query does not affect where the shading lands.
                objRoomItem = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(objDR("FullName")))
                If objDR(Me.strDayName & "Work") = False Then
                    Me.Schedule1.ColoredAreaCollection.Add(Me.intColoredAreaCollection, System.Drawing.Color.LightGray, objRoomItem)
                    Me.intColoredAreaCollection = Me.intColoredAreaCollection + 1
                End If
            Loop
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Shades in light grey the parts of the day outside each working employee's hours. The first
    ''' pass covers the time from the grid's StartTime to the employee's own start, and the second
    ''' pass covers the employee's end to the end of the grid. Both passes read the start and end
    ''' columns for strDayName under the aliases StartTime and EndTime.
    ''' </summary>
    Private Sub ColorEmployeesTimeOff()

        Dim intDuration As Integer
        Dim objRoomItem As Room

        Dim dtTimeEnd As Date

        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select ID, FullName, " & Me.strDayName & "StartTime as StartTime, " & Me.strDayName & "EndTime as EndTime, " & Me.strDayName & "Work from EmployeesMain where " & Me.strDayName & "Work=1 and IncludeInApptNotebook" & modPublicVars.strPublicAppInitials & "=1 and AppID LIKE @AppID"

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@AppID", "%" & modPublicVars.strPublicAppID & "%")
            objDR = objCmd.ExecuteReader

            Do While objDR.Read
                ' Minutes from the grid start to the employee's start. For example, a grid
                ' starting at 8:00 AM and an employee starting at 10:00 AM give 120 minutes of
                ' shading from 8:00 AM.
                intDuration = DateDiff(DateInterval.Minute, Me.Schedule1.StartTime, CDate(objDR("StartTime")))
                objRoomItem = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(objDR("FullName")))

                If objDR(Me.strDayName & "Work") = True Then
                    Me.Schedule1.ColoredAreaCollection.Add(Me.intColoredAreaCollection, System.Drawing.Color.LightGray, Me.Schedule1.StartTime, intDuration, objRoomItem)
                    Me.intColoredAreaCollection = Me.intColoredAreaCollection + 1
                End If

            Loop
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

        Try
            ' The end of the grid is its StartTime plus DayLength hours; 8:00 AM plus 11 gives
            ' 7:00 PM.
            dtTimeEnd = Me.Schedule1.StartTime
            Dim dtFinish As Date = dtTimeEnd.AddHours(Me.Schedule1.DayLength)

            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select ID, FullName, " & Me.strDayName & "StartTime as StartTime, " & Me.strDayName & "EndTime as EndTime, " & Me.strDayName & "Work from EmployeesMain where " & Me.strDayName & "Work=1 and IncludeInApptNotebook" & modPublicVars.strPublicAppInitials & "=1 and AppID LIKE @AppID"

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@AppID", "%" & modPublicVars.strPublicAppID & "%")
            objDR = objCmd.ExecuteReader

            Do While objDR.Read
                objRoomItem = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(objDR("FullName")))
                ' Minutes from the employee's EndTime to the end of the grid. For example, a 5:00
                ' PM end and a 7:00 PM finish shade 120 minutes starting at 5:00 PM.
                intDuration = DateDiff(DateInterval.Minute, CDate(objDR("EndTime")), dtFinish)
                Me.Schedule1.ColoredAreaCollection.Add(Me.intColoredAreaCollection, System.Drawing.Color.LightGray, CDate(objDR("EndTime")), intDuration, objRoomItem)
                Me.intColoredAreaCollection = Me.intColoredAreaCollection + 1
            Loop
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub
    ''' <summary>
    ''' Writes a "Time Off" row for strRoom at dtStartTime on the shown day with the given Duration,
    ''' adds a matching item to the grid, and then reloads the grid from the table.
    ''' </summary>
    Public Sub SetTimeOff(ByVal Duration As Integer)
        ' A new unique RefID is shared by the row and the grid item, so later moves, resizes and
        ' removals can find the row.
        Me.strRefID = modUtils.CreateUniqueID()
        Me.strDateClicked = Me.dtStartDate.ToString
        ' ParseDate keeps only the text before the first space, which drops the time part of
        ' dtStartDate.
        Me.strDateClicked = ParseDate(Me.strDateClicked)
        Dim objAppt As Appointment
        Call modUtilsAppts.InsertApptRecord(False, Me.strDateClicked, Me.dtStartTime, 0, "Time Off", _
            Me.strRoom, Me.intEmployeeID, "", Me.intTimeOffColor, Duration, 1, "Normal", 0, _
            1, Me.strRefID, Me.intServiceCategory1ID, Date.Now, 0, "Time Off", 0, "", 0, _
            "", 0, "", 0, "", 0, 0, 0, 0, 0, "Time Off")

        Dim objRoom As Room
        ' The column is looked up from strRoomClicked through GetEmployeeSortIndex; an unknown
        ' name gives 0, the first column.
        objRoom = Me.Schedule1.RoomCollection.Item(Me.GetEmployeeSortIndex(Me.strRoomClicked))
        objAppt = Me.Schedule1.AppointmentCollection.Add(Me.strRefID, _
                                                         CDate(Me.strDateClicked), _
                                                         objRoom, _
                                                         Me.dtStartTime, 60, Me.intApptIndex)

        Me.booSetTimeOff = False


        ' Set before the reload so that removals during RefreshGrid are not written back as
        ' deletions.
        Me.booCalendarClicked = True
        Call Me.RefreshGrid()
    End Sub

    Private Function GetCellColorAndCategory()
        Dim strCellContents As String = ""

        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = ""

            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objDR = objCmd.ExecuteReader

            If objDR.Read = True Then
                Me.strCategory = objDR("Category")
                If Not IsDBNull(objDR("Color")) Then
                    Me.intCellColor = objDR("Color")
                Else
                    Me.intCellColor = 0
                End If
            End If
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

        Return strCellContents
    End Function

    Private Sub DeleteRoutine(ByVal SQLStatement As String)

        Try
            Dim cmdAdd As SqlCeCommand
            Dim dbConn As New SqlCeConnection(modPublicVars.strPublicConnectionString)

            cmdAdd = New SqlCeCommand(SQLStatement, dbConn)

            ' open the connection to the database
            dbConn.Open()

            cmdAdd = New SqlCeCommand(SQLStatement, dbConn)

            ' execute the command against the object.
            cmdAdd.ExecuteNonQuery()
        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    Private Sub WriteApptServiceRecord(ByVal AppointmentID As Integer, ByVal ServiceID As Integer, ByVal ServiceName As String)
        'This routine writes to the AppointmentsServices table.
        Dim intID As Integer = modUtils.GetMainID("AppointmentsServices", "ServiceName")
        Try
            Dim cmdAdd As SqlCeCommand

            Dim dbConn As New SqlCeConnection(modPublicVars.strPublicConnectionString)


            ' open the connection to the database
            dbConn.Open()

            dbConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            dbConn.Open()

            Dim sSql As String = "Update AppointmentsServices set "
            sSql = sSql & "AppointmentID= @AppointmentID,"
            sSql = sSql & "ServiceID= @ServiceID,"
            sSql = sSql & "ServiceName= @ServiceName"
            sSql = sSql & " where ID=@ID"

            cmdAdd = New SqlCeCommand(sSql, dbConn)
            cmdAdd.Parameters.AddWithValue("@AppointmentID", CStr(AppointmentID))
            cmdAdd.Parameters.AddWithValue("@ServiceID", CStr(ServiceID))
            cmdAdd.Parameters.AddWithValue("@ServiceName", "" & ServiceName)
            cmdAdd.Parameters.AddWithValue("@ID", intID)

            ' execute the command against the object.
            cmdAdd.ExecuteNonQuery()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")

        End Try

    End Sub

    Public Function GetServiceDescriptionDisplay(ByVal ApptID As Integer)
        Dim strNameDisplay As String
        strNameDisplay = Me.strClientName & vbCrLf
        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String

            sql = ""
            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objDR = objCmd.ExecuteReader

            Do While objDR.Read = True
                strNameDisplay = strNameDisplay + "" & objDR("ServiceName") & vbCrLf
            Loop
            objDR.Close()
            objConn.Close()

        Catch ex As Exception
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        Return (strNameDisplay)
    End Function


    Private Sub Schedule1_AfterAppointmentResize(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforeBaseObjectEventArgs)
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Schedule1_AfterAppointmentAdd(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AfterBaseObjectEventArgs)

        If Me.booWritedblgleAppt = True Then
        End If

        Me.booFromSchedTimeEdit = False
        Me.strRoomClicked = ""
        Me.intLengthClicked = 0

    End Sub
    Private Sub btnDayView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDayView.Click
        Me.strViewType = "DayView"
        Me.Schedule1.AllowMove = True
        Me.Schedule1.AllowSelector = True
        Me.Schedule1.AllowAdd = True
        Call Me.SetupView()
        Call Me.LoadSchedule()
    End Sub

    Private Sub btnWeekView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeekView.Click
        Me.strViewType = "WeekView"
        Me.Schedule1.AllowMove = False
        Me.Schedule1.AllowSelector = False
        Me.Schedule1.AllowAdd = False
        Call Me.SetupView()
        Call Me.LoadSchedule()
    End Sub

    Private Sub btnMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthView.Click
        Me.strViewType = "MonthView"
        Me.Schedule1.AllowMove = False
        Me.Schedule1.AllowSelector = False
        Me.Schedule1.AllowAdd = False
        Call Me.SetupView()
        Call Me.LoadSchedule()
    End Sub
    Private Sub Schedule1_AppointmentClick(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AppointmentMouseEventArgs) Handles Schedule1.AppointmentClick

        If Not Me.strViewType = "DayView" Then
            Exit Sub
        End If

        Dim objItem As Gravitybox.Objects.Appointment

        'make sure the cell clicked was within the scheduletable object.
        'the cursor cannot be found or the cell clicked may have been just a 
        'normal cell not containing an appointment object.
        objItem = Me.Schedule1.Visibility.GetAppointmentFromCor(e.X, e.Y)

        'then, make sure it is an appointmet cell being clicked on and not just a normal cell.
        If Not objItem Is Nothing Then
            Me.intApptIndex = Me.Schedule1.AppointmentCollection.IndexOf(objItem)
            Me.strRoom = e.Appointment.Room.ToString
            Me.dtStartTime = (e.Appointment.StartTime.ToString)
            Me.intLength = (e.Appointment.Length.ToString)
            Me.strRefID = e.Appointment.Key.ToString

            Me.PopulateServiceBox()
        End If
    End Sub

    Private Sub Schedule1_BeforePropertyDialog(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforePropertyDialogEventArgs) Handles Schedule1.BeforePropertyDialog
        e.Cancel = True
    End Sub

    Private Sub Schedule1_BeforeAppointmentAdd_1(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforeBaseObjectEventArgs) Handles Schedule1.BeforeAppointmentAdd

        If Not Me.strViewType = "DayView" Then
            Exit Sub
        End If

        Me.strButtonClicked = "Add"

        If booSetTimeOff = True Then
        End If

        If Me.booLoadAddForm = True Then
            Me.strButtonClicked = "Add"
            Dim Appt As Appointment
            Me.intApptIndex = Me.Schedule1.AppointmentCollection.IndexOf(Appt)
            If Me.strStartTimeClicked = Nothing Then
                Me.booSuccessfullDoubleClick = False
                Exit Sub
            Else
                Me.strStartTimeClicked = Me.ParseTime(Me.strStartTimeClicked)
            End If

        End If
    End Sub

    Private Sub Schedule1_AfterAppointmentAdd_1(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AfterBaseObjectEventArgs) Handles Schedule1.AfterAppointmentAdd
        If Me.booWritedblgleAppt = True Then
        End If

        Me.booFromSchedTimeEdit = False
        Me.strRoomClicked = ""
        Me.intLength = 0

    End Sub

    Private Sub Schedule1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Schedule1.DoubleClick
        Me.booLoadAddForm = True
    End Sub
    ''' <summary>
    ''' Returns the value converted to String. A value that cannot be converted, such as DBNull,
    ''' raises an exception that is caught, and the function then returns Nothing.
    ''' </summary>
    Public Function ParseTime(ByVal TimeToParse) As Object

        Try
            Dim strTime As String = TimeToParse
            Return (strTime)

        Catch ex As Exception

        End Try

    End Function
    Private Function ShortTime(ByVal TimeToParse As String)

    End Function

    ''' <summary>
    ''' Returns the text before the first space; a string with no space comes back whole. There is
    ''' no Try, so a Nothing input raises an exception to the caller.
    ''' </summary>
    Public Function ParseDate(ByVal DateToParse)
        Dim strDateArray() As String

        Dim strDate As String = DateToParse
        strDateArray = strDate.Split(" ".ToCharArray)
        Return (strDateArray(0))
    End Function
    ''' <summary>
    ''' Only a double-click that lands on an existing booking in the day view opens frmApptsEdit.
    ''' The booking's room, start time and length are first copied into the shared fields, and the
    ''' handler waits until the modal dialog closes.
    ''' </summary>
    Private Sub Schedule1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Schedule1.MouseDoubleClick
        If Not Me.strViewType = "DayView" Then
            Exit Sub
        End If

        Dim objItem As Appointment
        objItem = Me.Schedule1.AppointmentCollection.HitTest(e.X, e.Y)
        If Not objItem Is Nothing Then
            Me.intApptIndex = Me.Schedule1.AppointmentCollection.IndexOf(objItem)
            ' The values come from the collection item at the index just found, which is the same
            ' object HitTest returned.
            Me.strRoom = Me.Schedule1.AppointmentCollection.Item(Me.intApptIndex).Room.ToString
            Me.dtStartTime = Me.Schedule1.AppointmentCollection.Item(Me.intApptIndex).StartTime.ToString
            Me.intLength = Me.Schedule1.AppointmentCollection.Item(Me.intApptIndex).Length.ToString

            Me.strButtonClicked = "Add"
            frmApptsEdit.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Returns NotebookSortOrder minus 1 for the employee with this FullName whose AppID contains
    ''' strPublicAppID, as a zero-based position into RoomCollection; for example, order 1 gives 0.
    ''' No match, a DBNull order, or a failed query all return 0, the first column.
    ''' </summary>
    Public Function GetEmployeeSortIndex(ByVal EmployeeFullName As String)
        Dim intSortIndex As Object = 0
        Try


            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select ID, NotebookSortOrder" & modPublicVars.strPublicAppInitials & " from EmployeesMain where Fullname=@FullName and AppID LIKE @AppID"
            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@FullName", "" & EmployeeFullName)
            objCmd.Parameters.AddWithValue("@AppID", "%" & modPublicVars.strPublicAppID & "%")
            objDR = objCmd.ExecuteReader

            If objDR.Read = True Then
                If Not IsDBNull(objDR("NotebookSortOrder" & modPublicVars.strPublicAppInitials)) Then
                    ' Val reads a non-numeric order as 0, so such an employee gets -1.
                    intSortIndex = Val((objDR("NotebookSortOrder" & modPublicVars.strPublicAppInitials))) - 1
                End If

            End If
            objDR.Close()
            objConn.Close()
        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

        Return (intSortIndex)

    End Function

    ''' <summary>
    ''' The service box is cleared for every removal, before the booCalendarClicked check.
    ''' </summary>
    Private Sub Schedule1_BeforeAppointmentRemove(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforeBaseObjectEventArgs) Handles Schedule1.BeforeAppointmentRemove
        Me.txtServiceDescription.Text = ""
        If Me.booCalendarClicked = True Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Marks the row whose RefID equals strRefID as Deleted. The key comes from the booking last
    ''' clicked, resized or moved, not from the event arguments, so a booking must have been clicked
    ''' before it is removed.
    ''' </summary>
    Private Sub Schedule1_AfterAppointmentRemove(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AfterBaseObjectEventArgs) Handles Schedule1.AfterAppointmentRemove

        Dim objItem As Appointment
        Me.intApptIndex = Me.Schedule1.AppointmentCollection.IndexOf(objItem)

        ' Removals while a calendar reload is flagged are not written to the table.
        If Me.booCalendarClicked = True Then
            Exit Sub
        End If


        Try
            Dim cmdAdd As SqlCeCommand

            Dim dbConn As New SqlCeConnection

            cmdAdd = New SqlCeCommand

            ' open the connection to the database
            dbConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)

            dbConn.Open()

            Dim sSql As String
            sSql = "Update " & modPublicVars.strPublicAppInitials & "AppointmentsMain SET "
            ' Only the Deleted flag changes, so the row stays in the table while LoadSchedule,
            ' which reads Deleted = 0, no longer shows it.
            sSql = sSql + "Deleted=1 "

            sSql = sSql & "where RefID=@RefID"

            cmdAdd = New SqlCeCommand(sSql, dbConn)
            cmdAdd.Parameters.AddWithValue("@RefID", "" & Me.strRefID)

            ' execute the command against the object.
            cmdAdd.ExecuteNonQuery()
            dbConn.Close()

            Call modUtils.PauseTime(1)

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    Private Sub rad15MinuteInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad15MinuteInterval.CheckedChanged

        ' The grid's row spacing and the step that bookings snap to while dragging are set to the
        ' same interval.
        Me.Schedule1.TimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._15_Minutes
        Me.Schedule1.AppointmentTimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._15_Minutes

    End Sub

    Private Sub rad30MinuteInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad30MinuteInterval.CheckedChanged

        Me.Schedule1.TimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._30_Minutes
        Me.Schedule1.AppointmentTimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._30_Minutes

    End Sub

    ''' <summary>
    ''' Moves the grid to the picked date and reloads it, showing a wait cursor over the calendar
    ''' while this runs.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged

        Me.MonthCalendar1.Cursor = Cursors.WaitCursor

        Dim dtStartCalendarDate As Date

        Try

            If Me.strViewType = "DayView" Then
                Me.Schedule1.MaxDate = Me.Schedule1.MinDate.AddDays(1)

            ElseIf Me.strViewType = "WeekView" Then
                Me.Schedule1.MaxDate = Me.Schedule1.MinDate.AddDays(7)
            ElseIf Me.strViewType = "MonthView" Then
                Call Me.Schedule1.MaxDate.AddMonths(1)
            End If
            ' MaxDate is pushed far ahead before MinDate moves to the picked date, so the new
            ' MinDate never lies past the current MaxDate.
            Me.Schedule1.MaxDate = #12/31/2900#

            ' Converting through the short date text drops any time part of the selection start.
            dtStartCalendarDate = CDate(e.Start.ToShortDateString)
            Me.dtStartDate = dtStartCalendarDate
            Call Me.SetupCaption()
            Me.Schedule1.MinDate = dtStartCalendarDate
            Call Me.RefreshGrid()
            ' Cleared only after the reload, so removals during RefreshGrid are not written back
            ' as deletions.
            Me.booCalendarClicked = False
        Catch ex As Exception
            ' On failure the current MinDate and MaxDate are shown in two message boxes, and the
            ' grid is reloaded anyway.
            MsgBox("min:" & Me.Schedule1.MinDate)
            MsgBox("max:" & Me.Schedule1.MaxDate)
            Call Me.RefreshGrid()
        End Try

        ' Runs on both the success and the failure path, so the wait cursor is always restored.
        Me.MonthCalendar1.Cursor = Cursors.Default

    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Records the booking's key and its proposed start and length, so that AfterAppointmentResize
    ''' can write them.
    ''' </summary>
    Private Sub Schedule1_BeforeAppointmentResize(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AppointmentSizeEventsArgs) Handles Schedule1.BeforeAppointmentResize
        If Not Me.strViewType = "DayView" Then
            Exit Sub
        End If
        Me.strRefID = e.Appointment.Key.ToString
        Me.dtStartTime = (e.StartTime.ToString)
        Me.intLength = (e.Length.ToString)
    End Sub
    ''' <summary>
    ''' Writes the start time and length recorded by BeforeAppointmentResize to the row with
    ''' strRefID. The grid is not reloaded here.
    ''' </summary>
    Private Sub Schedule1_AfterAppointmentResize_1(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforeBaseObjectEventArgs) Handles Schedule1.AfterAppointmentResize
        If Not Me.strViewType = "DayView" Then
            Exit Sub
        End If


        Try
            Dim cmdAdd As SqlCeCommand

            Dim dbConn As New SqlCeConnection

            cmdAdd = New SqlCeCommand

            ' open the connection to the database
            dbConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)

            dbConn.Open()

            Dim sSql As String
            sSql = "Update " & modPublicVars.strPublicAppInitials & "AppointmentsMain SET "
            sSql = sSql + "StartTime=@StartTime, "

            sSql = sSql & "Length=@Length where RefID=@RefID"

            cmdAdd = New SqlCeCommand(sSql, dbConn)
            ' The start time is written as text produced by CStr from dtStartTime.
            cmdAdd.Parameters.AddWithValue("@StartTime", CStr(Me.dtStartTime))
            cmdAdd.Parameters.AddWithValue("@Length", Me.intLength)
            cmdAdd.Parameters.AddWithValue("@RefID", "" & Me.strRefID)

            ' execute the command against the object.
            cmdAdd.ExecuteNonQuery()
            dbConn.Close()


        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub
    ''' <summary>
    ''' Captures the key, the current column, and the proposed start time and column.
    ''' AfterAppointmentMove reads these through the shared fields.
    ''' </summary>
    Private Sub Schedule1_BeforeAppointmentMove(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.BeforeAppointmentActionEventArgs) Handles Schedule1.BeforeAppointmentMove
        Me.strRefID = CType(e.Appointment, Gravitybox.Objects.Appointment).Key.ToString
        Me.strRoom = CType(e.Appointment, Gravitybox.Objects.Appointment).Room.ToString
        Me.dtStartTime = (e.Proposed.StartTime.ToString)
        Me.strRoomMoveTo = (e.Proposed.Room).ToString
    End Sub
    ''' <summary>
    ''' Writes a move as a new row under a new RefID, keeping every column read from the old row but
    ''' taking the proposed start time and column, and then sets Deleted=1 on the old row. The grid
    ''' is reloaded afterwards.
    ''' </summary>
    Private Sub Schedule1_AfterAppointmentMove(ByVal sender As Object, ByVal e As Gravitybox.Objects.EventArgs.AfterBaseObjectEventArgs) Handles Schedule1.AfterAppointmentMove

        Try
            ' The key is taken again from the event, replacing the value that
            ' BeforeAppointmentMove stored.
            Me.strRefID = e.BaseObject.Key.ToString

            Dim intCellColor As Integer
            Dim intCustomerArrived As Integer
            Dim intDeleted As Integer
            Dim intSentReminderEmail As Integer
            Dim strApptType As String
            Dim strCellContents As String
            Dim intService1ID As Integer
            Dim intService2ID As Integer
            Dim intService3ID As Integer
            Dim intService4ID As Integer
            Dim strService1Name As String
            Dim strService2Name As String
            Dim strService3Name As String
            Dim strService4Name As String
            Dim intService5ID As Integer
            Dim intTicketed As Integer
            Dim strService5Name As String
            Dim intNoShow As Integer
            Dim intCheckedOut As Integer
            Dim intCustomerInService As Integer
            Dim intWaitingListID As Integer


            Try


                Dim objConn As SqlCeConnection
                Dim objCmd As SqlCeCommand
                Dim objDR As SqlCeDataReader
                Dim sql As String
                sql = "SELECT * from " & modPublicVars.strPublicAppInitials & "AppointmentsMain where RefID=@RefID"


                objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
                objConn.Open()
                objCmd = New SqlCeCommand(sql, objConn)
                objCmd.Parameters.AddWithValue("@RefID", "" & Me.strRefID)
                objDR = objCmd.ExecuteReader

                If objDR.Read Then
                    ' The shown date becomes the moved row's StartDate, so the RefreshGrid at the
                    ' end reloads that day.
                    Me.dtStartDate = objDR("StartDate")

                    strCellContents = "" & objDR("CustomerName")
                    strMovePhone = "" & objDR("Phone")
                    intCellColor = objDR("CellColor")
                    strApptType = "" & objDR("ApptType")
                    Me.intCustomerID = objDR("CustomerID")
                    Me.intLength = (objDR("Length"))
                    ' Boolean columns are turned into 1 or 0 for the insert.
                    If objDR("CustomerArrived") = True Then
                        intCustomerArrived = 1
                    Else
                        intCustomerArrived = 0
                    End If
                    If objDR("Deleted") = True Then
                        intDeleted = 1
                    Else
                        intDeleted = 0
                    End If
                    If objDR("SentReminderEmail") = True Then
                        intSentReminderEmail = 1
                    Else
                        intSentReminderEmail = 0
                    End If
                    Me.intServiceCategory1ID = objDR("ServiceCategoryID")
                    intService1ID = Val("" & objDR("Service1ID"))
                    intService2ID = Val("" & objDR("Service2ID"))
                    intService3ID = Val("" & objDR("Service3ID"))
                    intService4ID = Val("" & objDR("Service4ID"))
                    intService5ID = Val("" & objDR("Service5ID"))
                    strService1Name = "" & objDR("Service1Name")
                    strService2Name = "" & objDR("Service2Name")
                    strService3Name = "" & objDR("Service3Name")
                    strService4Name = "" & objDR("Service4Name")
                    strService5Name = "" & objDR("Service5Name")

                    If objDR("Ticketed") = True Then
                        intTicketed = 1
                    Else
                        intTicketed = 0
                    End If
                    If objDR("NoShow") = True Then
                        intNoShow = 1
                    Else
                        intNoShow = 0
                    End If
                    If objDR("NoShow") = True Then
                        intNoShow = 1
                    Else
                        intNoShow = 0
                    End If
                    If objDR("CheckedOut") = True Then
                        intCheckedOut = 1
                    Else
                        intCheckedOut = 0
                    End If
                    If objDR("CustomerInService") = True Then
                        intCustomerInService = 1
                    Else
                        intCustomerInService = 0
                    End If
                    ' Val reads a DBNull WaitingListID, made empty by the "" prefix, as 0.
                    intWaitingListID = Val("" & objDR("WaitingListID"))


                End If
                objDR.Close()
                objConn.Close()

            Catch ex As Exception
                modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
                Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
            End Try
            ' The old key is kept aside because strRefID is replaced with the key of the copy on
            ' the next line.
            Dim strOriginalRefIDForDeletion As String = Me.strRefID
            Me.strRefID = modUtils.CreateUniqueID()
            Dim strServiceDescriptionDisplay As String
            ' The display text is the short time, the customer name and the first service name,
            ' separated by spaces.
            strServiceDescriptionDisplay = Me.dtStartTime.ToString("t") & " " & strCellContents & " " & strService1Name

            ' When the copy cannot be written, the delete below is skipped, so the original row
            ' stays active.
            If Not modUtilsAppts.InsertApptRecord(True, Me.dtStartDate, Me.dtStartTime, Me.intCustomerID, strCellContents, Me.strRoomMoveTo, Me.intEmployeeID, Me.strMovePhone, intCellColor, _
                Me.intLength, intCustomerArrived, strApptType, intDeleted, intSentReminderEmail, Me.strRefID, Me.intServiceCategory1ID, Me.dtStartDate, intService1ID, _
                strService1Name, intService2ID, strService2Name, intService3ID, strService3Name, intService4ID, strService4Name, intService5ID, strService5Name, _
                intTicketed, intNoShow, intCheckedOut, intCustomerInService, intWaitingListID, strServiceDescriptionDisplay) Then Exit Try

            Try


                Dim objConn As SqlCeConnection
                Dim objCmd As SqlCeCommand

                objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
                ' The old row is only flagged as deleted, so both rows remain in the table and
                ' only the copy is loaded.
                Dim cmd As String = "UPDATE " & modPublicVars.strPublicAppInitials & "AppointmentsMain SET Deleted=1 where RefID=@RefID"


                objCmd = New SqlCeCommand(cmd, objConn)
                objCmd.Parameters.AddWithValue("@RefID", "" & strOriginalRefIDForDeletion)
                objConn.Open()
                objCmd.ExecuteNonQuery()
                objConn.Close()
            Catch ex As Exception
                ' A failed delete is logged; the copy has already been written at this point.
                Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")

            End Try
        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        ' Reloaded so that each booking on the grid carries its row's RefID: a moved booking the
        ' copy's, and one whose move failed its old place.
        Call Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Paints the headers and the grid background white, then applies the first row of
    ''' Settings&lt;initials&gt;: rounded corners, gradient, time-off colour and column auto-fit.
    ''' Without a row, or on failure, the two flags stay False and the time-off colour keeps its
    ''' previous value.
    ''' </summary>
    Private Sub SetupAppearance()
        Schedule1.ColumnHeader.Appearance.BackColor = Color.White
        Schedule1.ColumnHeader.Appearance.BackColor2 = Color.White
        Schedule1.ColumnHeader.Appearance.BackGradientStyle = GradientStyleConstants.Horizontal

        Schedule1.RowHeader.Appearance.BackColor = Color.White
        Schedule1.RowHeader.Appearance.BackColor2 = Color.White

        Schedule1.Appearance.BackColor = Color.White

        booRoundedCorners = False
        booGradientBackground = False
        booAutoSizeColumns = False
        Try
            Dim objConn As SqlCeConnection
            Dim objCmd As SqlCeCommand
            Dim objDR As SqlCeDataReader
            Dim sql As String
            sql = "select ID, RoundedCorners, GradientBackground, TimeOffColor, AutoSizeColumns from Settings" & modPublicVars.strPublicAppInitials
            objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            objConn.Open()
            objCmd = New SqlCeCommand(sql, objConn)
            objDR = objCmd.ExecuteReader
            ' Redraw is turned off here; LoadSchedule turns it back on when it finishes.
            Schedule1.AutoRedraw = False
            If objDR.Read Then
                If objDR("Roundedcorners") = True Then booRoundedCorners = True
                If objDR("GradientBackground") = True Then booGradientBackground = True
                ' Val reads an empty or DBNull colour as 0.
                Me.intTimeOffColor = Val("" & objDR("TimeOffColor"))
                If objDR("AutoSizeColumns") = True Then
                    Schedule1.ColumnHeader.AutoFit = True
                Else
                    Schedule1.ColumnHeader.AutoFit = False
                End If

            End If
            objDR.Close()
            objConn.Close()
        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ":" & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every row of SettingsMain receives these start and end
    ''' times.
    ''' </summary>
    Private Sub WriteGenericStartEndTime()

        Try
            Dim cmdAdd As SqlCeCommand
            Dim dbConn As New SqlCeConnection
            cmdAdd = New SqlCeCommand
            dbConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
            dbConn.Open()
            Dim sSql As String
            sSql = "Update SettingsMain SET "
            sSql = sSql + "WorkDayStartTime='8:00 AM',"
            sSql = sSql + "WorkDayEndTime='6:00 PM'"
            cmdAdd = New SqlCeCommand(sSql, dbConn)
            cmdAdd.ExecuteNonQuery()

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the grid's current bookings as a file named &lt;initials&gt;.vcs in the user's
    ''' Documents folder, and then shows the full path.
    ''' </summary>
    Private Sub ExportToVCalendarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToVCalendarToolStripMenuItem.Click
        Dim strLocationToSave As String
        strLocationToSave = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        strLocationToSave = strLocationToSave & "\" & modPublicVars.strPublicAppInitials & ".vcs"
        Me.Schedule1.AppointmentCollection.ToVCAL(strLocationToSave, False)
        MsgBox("Schedule has been saved to " & strLocationToSave)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets a booking's tooltip to its ServiceDescription and Phone, read by RefID on every mouse
    ''' move over a booking.
    ''' </summary>
    Private Sub Schedule1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Schedule1.MouseMove
        Dim objItem As Gravitybox.Objects.Appointment
        ' This local shadows the strRefID field, so hovering never changes the booking that the
        ' edit handlers act on.
        Dim strRefID As String = ""

        'make sure the cell clicked was within the scheduletable object.
        'the cursor cannot be found or the cell clicked may have been just a 
        'normal cell not containing an appointment object.
        objItem = Me.Schedule1.Visibility.GetAppointmentFromCor(e.X, e.Y)

        'then, make sure it is an appointmet cell being clicked on and not just a normal cell.
        If Not objItem Is Nothing Then
            strRefID = objItem.Key.ToString
            'Based on the Key or RefID of each Appointment, 
            'the tooltip text is pulled from the appointment table
            Try


                Dim objConn As SqlCeConnection
                Dim objCmd As SqlCeCommand
                Dim objDR As SqlCeDataReader
                Dim sql As String
                sql = "select ID, ServiceDescription, Phone from " & modPublicVars.strPublicAppInitials & "AppointmentsMain where RefID=@RefID"

                objConn = New SqlCeConnection(modPublicVars.strPublicConnectionString)
                objConn.Open()
                objCmd = New SqlCeCommand(sql, objConn)
                objCmd.Parameters.AddWithValue("@RefID", "" & strRefID)
                objDR = objCmd.ExecuteReader

                If objDR.Read = True Then
                    ' A booking without a matching row keeps its previous tooltip.
                    objItem.ToolTipText = "" & objDR("ServiceDescription") & " " & objDR("Phone")
                End If
                objDR.Close()
                objConn.Close()

            Catch ex As Exception
                modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
                Call modUtils.LogError(Me.Name.ToString & ": " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        End If
    End Sub

    Private Sub Schedule1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Schedule1.Load

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ToAddAnAppointmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToAddAnAppointmentToolStripMenuItem.Click
        MsgBox("To add an appointment, double-click the time slot.")
    End Sub

    Private Sub ToDeleteAnAppointmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToDeleteAnAppointmentToolStripMenuItem.Click
        ' Pressing Delete removes the selected booking on the grid, which raises the removal
        ' handlers that mark the row Deleted.
        MsgBox("To Delete an appointment, select the appointment by clicking it," & vbCrLf & "then press the delete key on your computer's keyboard.")
    End Sub

    Private Sub rad5MinuteInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad5MinuteInterval.CheckedChanged
        ' Sets 5-minute spacing for both the grid rows and booking snapping, like the 15- and
        ' 30-minute options.
        Me.Schedule1.TimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._5_Minutes
        Me.Schedule1.AppointmentTimeIncrement = Gravitybox.Controls.Schedule.TimeIncrementConstants._5_Minutes
    End Sub
End Class
