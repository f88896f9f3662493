Imports System.Data.SqlServerCe

''' <summary>
''' Helpers of the appointment book.
''' </summary>
Module modUtilsAppts

    ''' <summary>
    ''' Sets dtPublicApptStartDate and dtPublicApptEndDate to the range that the week or month view
    ''' shows: the seven days of the week holding the date, from the FirstDayOfWeek setting
    ''' (Sunday unless it names another day), or the first to the last day of its month.
    ''' </summary>
    Sub GetWeekMonthViewDates(ByVal ApptDate As Date, ByVal ViewType As String)
        ApptDate = ApptDate.Date
        If ViewType = "WeekView" Then
            Dim intFirstDay As Integer = Array.IndexOf(New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}, _
                GetStringSetting("Settings" & strPublicAppInitials, "FirstDayOfWeek"))
            If intFirstDay < 0 Then intFirstDay = DayOfWeek.Sunday
            dtPublicApptStartDate = ApptDate.AddDays(-((ApptDate.DayOfWeek - intFirstDay + 7) Mod 7))
            dtPublicApptEndDate = dtPublicApptStartDate.AddDays(6)
        ElseIf ViewType = "MonthView" Then
            dtPublicApptStartDate = New Date(ApptDate.Year, ApptDate.Month, 1)
            dtPublicApptEndDate = dtPublicApptStartDate.AddMonths(1).AddDays(-1)
        End If
    End Sub

    ''' <summary>
    ''' Writes one appointment row to &lt;initials&gt;AppointmentsMain. Moved, EmployeeID and
    ''' DateAdded have no column there and are not stored. StartDate is stored as a date, which
    ''' the book's queries with the date as text find. Returns False, after logging the error, when
    ''' the row could not be written.
    ''' </summary>
    Function InsertApptRecord(ByVal Moved As Boolean, ByVal StartDate As Object, ByVal StartTime As Date, ByVal CustomerID As Integer, _
        ByVal CustomerName As String, ByVal EmployeeName As String, ByVal EmployeeID As Integer, ByVal Phone As String, _
        ByVal CellColor As Object, ByVal Length As Integer, ByVal CustomerArrived As Integer, ByVal ApptType As String, _
        ByVal Deleted As Integer, ByVal SentReminderEmail As Integer, ByVal RefID As String, ByVal ServiceCategoryID As Integer, _
        ByVal DateAdded As Date, ByVal Service1ID As Integer, ByVal Service1Name As String, ByVal Service2ID As Integer, _
        ByVal Service2Name As String, ByVal Service3ID As Integer, ByVal Service3Name As String, ByVal Service4ID As Integer, _
        ByVal Service4Name As String, ByVal Service5ID As Integer, ByVal Service5Name As String, ByVal Ticketed As Integer, _
        ByVal NoShow As Integer, ByVal CheckedOut As Integer, ByVal CustomerInService As Integer, ByVal WaitingListID As Integer, _
        ByVal ServiceDescription As String) As Boolean

        Dim cn As New SqlCeConnection(strPublicConnectionString)
        Try
            Dim arrColumns() As String = {"StartDate", "StartTime", "CustomerID", "CustomerName", "EmployeeName", "Phone", _
                "CellColor", "Length", "CustomerArrived", "ApptType", "Deleted", "SentReminderEmail", "RefID", _
                "ServiceCategoryID", "Service1ID", "Service1Name", "Service2ID", "Service2Name", "Service3ID", "Service3Name", _
                "Service4ID", "Service4Name", "Service5ID", "Service5Name", "Ticketed", "NoShow", "CheckedOut", _
                "CustomerInService", "WaitingListID", "ServiceDescription"}
            Dim arrValues() As Object = {CDate(StartDate).Date, StartTime, CustomerID, CustomerName, EmployeeName, Phone, _
                Val("" & CellColor), Length, CustomerArrived, ApptType, Deleted, SentReminderEmail, RefID, _
                ServiceCategoryID, Service1ID, Service1Name, Service2ID, Service2Name, Service3ID, Service3Name, _
                Service4ID, Service4Name, Service5ID, Service5Name, Ticketed, NoShow, CheckedOut, _
                CustomerInService, WaitingListID, ServiceDescription}

            cn.Open()
            Dim cmd As New SqlCeCommand("insert into " & strPublicAppInitials & "AppointmentsMain (" & String.Join(", ", arrColumns) & _
                ") values (@" & String.Join(", @", arrColumns) & ")", cn)
            For i As Integer = 0 To arrColumns.Length - 1
                cmd.Parameters.AddWithValue("@" & arrColumns(i), arrValues(i))
            Next
            cmd.ExecuteNonQuery()
            cn.Close()
            Return True
        Catch ex As Exception
            cn.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtilsAppts: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        Return False
    End Function

End Module
