' Seeds a salon database, opens the appointment book, and checks what it shows and what it stores
' after clicks, drags, key presses and dialog actions. The constructor runs before each test, so
' every test starts from the same four appointments with the book already shown. Helpers find an
' appointment by its RefID key in the control's collection, find where it is drawn by scanning the
' control, and read its row back. Most tests end by checking that the log stays empty.
Imports System.IO
Imports Gravitybox.Objects
Imports Xunit

''' <summary>
''' S3 to S6, on a database with two employees, two services in a coloured category and a few
''' appointments written by the program's own InsertApptRecord. The schedule control is driven
''' through its protected mouse and key handlers, as a user's input does.
''' </summary>
Public Class AppointmentBookTests
    Inherits SalonTest

    Private ReadOnly dtToday As Date = Date.Today
    ''' <summary>
    ''' RefIDs of the four seeded appointments, kept to find them on screen and in the table.
    ''' </summary>
    Private ReadOnly strJane, strKim, strMax, strOld As String
    Private ReadOnly objBook As frmApptsMain

    Public Sub New()
        Execute("insert into EmployeesMain (FirstName, LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Ann', 'Lee', 'Ann Lee', 'g', 1)")
        Execute("insert into EmployeesMain (FirstName, LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Bob', 'Cruz', 'Bob Cruz', 'g', 1)")
        ' The two services below name CategoryID 1, which is this category as the first row
        ' inserted.
        Execute("insert into ServiceCategoriesMain (CategoryName, Color, AppID) values ('Cuts', -65536, 'g')")
        Execute("insert into ItemsMainAp (ItemName, ItemType, AppID, OnlineDuration, CategoryID) values ('Haircut', 'Services', 'g', 30, 1)")
        Execute("insert into ItemsMainAp (ItemName, ItemType, AppID, OnlineDuration, CategoryID) values ('Color', 'Services', 'g', 60, 1)")
        ' The colour a time-off entry is expected to get in the S4 refusal test.
        Execute("update SettingsAp set TimeOffColor = -16744448")
        ' Called before any appointment or view exists; the first S3 test expects the columns Bob
        ' Cruz then Ann Lee after it.
        UpdateEmployeeSortOrder()
        ' Today at 9:00 and 10:00 in the two columns, tomorrow for the day switch, and two months
        ' back for the month view.
        strJane = Book(dtToday, 9, "Jane Doe", "Ann Lee")
        strKim = Book(dtToday, 10, "Kim Park", "Bob Cruz")
        strMax = Book(dtToday.AddDays(1), 11, "Max Roe", "Ann Lee")
        strOld = Book(dtToday.AddMonths(-2), 11, "Old Visit", "Ann Lee")
        objBook = Forms.frmApptsMain
        objBook.Show()
    End Sub

    Private Function Book(ByVal dtDay As Date, ByVal intHour As Integer, ByVal strClient As String, ByVal strEmployee As String) As String
        ' The new RefID is the appointment's key on the schedule, which Shown and PointOf look up.
        Dim strRefID As String = CreateUniqueID()
        ' Every appointment is a 30-minute Haircut in the category's colour. The last argument is
        ' the text the S3 tooltip check starts with, e.g. "09:00 Jane Doe Haircut".
        modUtilsAppts.InsertApptRecord(False, dtDay, dtDay.AddHours(intHour), 0, strClient, strEmployee, 0, "555-0100", -65536, 30, 0, "Normal", 0, 0,
            strRefID, 1, Date.Now, 1, "Haircut", 0, "", 0, "", 0, "", 0, "", 0, 0, 0, 0, 0, Format(dtDay.AddHours(intHour), "HH:mm") & " " & strClient & " Haircut")
        Return strRefID
    End Function

    Private ReadOnly Property Schedule As Gravitybox.Controls.Schedule
        Get
            Return objBook.Schedule1
        End Get
    End Property

    Private Function Shown(ByVal strRefID As String) As Appointment
        ' IndexOf gives -1 when the book has not loaded that appointment for the current date or
        ' view, which the tests treat as not shown.
        Dim intIndex As Integer = Schedule.AppointmentCollection.IndexOf(strRefID)
        Return If(intIndex < 0, Nothing, Schedule.AppointmentCollection.Item(intIndex))
    End Function

    ''' <summary>A point where the appointment is drawn, found as a user finds it: by looking.</summary>
    Private Function PointOf(ByVal strRefID As String) As Point
        ' Samples every 8th pixel across and every 4th down; the point returned is half a step on
        ' from the first sample that hits.
        For y As Integer = 0 To Schedule.Height Step 4
            For x As Integer = 0 To Schedule.Width Step 8
                Dim objHit As Appointment = Schedule.Visibility.GetAppointmentFromCor(x, y)
                If objHit IsNot Nothing AndAlso objHit.Key = strRefID Then Return New Point(x + 4, y + 2)
            Next
        Next
        ' An appointment that is loaded but not drawn also fails the test here.
        Throw New Xunit.Sdk.XunitException("appointment " & strRefID & " is not drawn")
    End Function

    Private Sub Drag(ByVal ptFrom As Point, ByVal ptTo As Point)
        Input(Schedule, "OnMouseDown", Mouse(ptFrom.X, ptFrom.Y))
        ' A move at the midpoint and one at the target come between press and release, so the
        ' control sees movement before the drop.
        Input(Schedule, "OnMouseMove", Mouse((ptFrom.X + ptTo.X) \ 2, (ptFrom.Y + ptTo.Y) \ 2))
        Input(Schedule, "OnMouseMove", Mouse(ptTo.X, ptTo.Y))
        Input(Schedule, "OnMouseUp", Mouse(ptTo.X, ptTo.Y))
    End Sub

    Private Function Row(ByVal strRefID As String) As Object()
        ' Columns by index: 2 StartTime, 3 Length, 4 Deleted. Single expects one row per RefID.
        Return Query("select EmployeeName, StartDate, StartTime, Length, Deleted, CustomerName, CellColor, Service1Name from ApAppointmentsMain where RefID='" & strRefID & "'").Single()
    End Function

    <Fact>
    Public Sub S3_TheBookShowsTheDaysAppointmentsInTheirEmployeesColumnsAndItsViews()
        Assert.Equal({"Bob Cruz", "Ann Lee"}, {Schedule.RoomCollection.Item(0).ToString(), Schedule.RoomCollection.Item(1).ToString()})
        Assert.Equal("Ann Lee", Shown(strJane).Room.ToString())
        Assert.Equal("Bob Cruz", Shown(strKim).Room.ToString())
        ' Tomorrow's appointment is not loaded in today's day view.
        Assert.Null(Shown(strMax))

        ' A click fills the details box; hovering gives the tooltip.
        Dim ptJane As Point = PointOf(strJane)
        Input(Schedule, "OnMouseDown", Mouse(ptJane.X, ptJane.Y))
        Input(Schedule, "OnMouseUp", Mouse(ptJane.X, ptJane.Y))
        Assert.Contains("Client: Jane Doe", objBook.txtServiceDescription.Text)
        Assert.Contains("Employee: Ann Lee", objBook.txtServiceDescription.Text)
        ' A move with no button pressed is a hover; the tooltip text then has the phone number
        ' appended.
        Input(Schedule, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, ptJane.X, ptJane.Y, 0))
        Assert.Equal("09:00 Jane Doe Haircut 555-0100", Shown(strJane).ToolTipText)

        objBook.MonthCalendar1.SetDate(dtToday.AddDays(1))
        Assert.NotNull(Shown(strMax))
        Assert.Null(Shown(strJane))

        objBook.btnWeekView.PerformClick()
        ' Sets the shared week start for the week holding tomorrow. Today is shown only if it
        ' falls in that week: when tomorrow opens a new week, today lies before
        ' dtPublicApptStartDate and Jane is absent.
        GetWeekMonthViewDates(dtToday.AddDays(1), "WeekView")
        Assert.Equal(dtToday >= dtPublicApptStartDate, Shown(strJane) IsNot Nothing)
        Assert.NotNull(Shown(strMax))
        Assert.Null(Shown(strOld))

        objBook.MonthCalendar1.SetDate(dtToday.AddMonths(-2))
        ' The month view of two months back loads the old visit but none of today's appointments.
        objBook.btnMonthView.PerformClick()
        Assert.NotNull(Shown(strOld))
        Assert.Null(Shown(strJane))
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S3_TheColumnsFollowTheNotebookSortOrderOnEveryDay()
        ' A sort order unlike the last names' order.
        Execute("update EmployeesMain set NotebookSortOrderAp = 1 where FullName='Ann Lee'")
        Execute("update EmployeesMain set NotebookSortOrderAp = 2 where FullName='Bob Cruz'")
        ' With orders 1 and 2, Ann Lee's column now comes first, and each appointment keeps its
        ' employee's column.
        objBook.RefreshGrid()
        Assert.Equal({"Ann Lee", "Bob Cruz"}, {Schedule.RoomCollection.Item(0).ToString(), Schedule.RoomCollection.Item(1).ToString()})
        Assert.Equal("Ann Lee", Shown(strJane).Room.ToString())
        Assert.Equal("Bob Cruz", Shown(strKim).Room.ToString())

        ' With employee schedules on, a Tuesday has a column for one with no sort order too.
        Execute("update SettingsAp set UseEmployeeSchedule = 1")
        Execute("update EmployeesMain set NotebookSortOrderAp = NULL where FullName='Bob Cruz'")
        ' Days to the next Tuesday, from 1 to 7. On a Monday (1 + 6) Mod 7 + 1 gives 1, on a
        ' Tuesday 6 Mod 7 + 1 gives 7, and on a Wednesday 5 + 1 gives 6.
        objBook.MonthCalendar1.SetDate(dtToday.AddDays((DayOfWeek.Tuesday - dtToday.DayOfWeek + 6) Mod 7 + 1))
        ' Bob Cruz, now without a sort order, still gets a column and is expected before Ann Lee.
        Assert.Equal({"Bob Cruz", "Ann Lee"}, {Schedule.RoomCollection.Item(0).ToString(), Schedule.RoomCollection.Item(1).ToString()})
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S4_DoubleClickingAnEmptySlotOpensTheAddDialogAndSaveBooksIt()
        Dim ptJane As Point = PointOf(strJane)
        ' The slot is 120 pixels below Jane's 9:00 appointment, checked to be empty, and expected
        ' to give a start after 10:00.
        Dim ptSlot As New Point(ptJane.X, ptJane.Y + 120)
        Assert.Null(Schedule.Visibility.GetAppointmentFromCor(ptSlot.X, ptSlot.Y))
        ' Registered before the double-click, since the dialog opens during that input; the
        ' handler fills the dialog and saves it.
        WhenShown(Of frmApptsEdit)(Sub(f)
                                       Assert.Equal("Add an appointment", f.Text)
                                       f.txtCustomerName.Text = "Lia Wong"
                                       f.cmbService1.SelectedItem = "Color"
                                       f.btnSaveAndClose.PerformClick()
                                   End Sub)
        Input(Schedule, "OnMouseDoubleClick", Mouse(ptSlot.X, ptSlot.Y, 2))

        Dim arrRow As Object() = Query("select RefID, EmployeeName, StartDate, StartTime, Length, CellColor, Service1Name, Deleted from ApAppointmentsMain where CustomerName='Lia Wong'").Single()
        Assert.Equal({"Ann Lee"}, {arrRow(1)})
        Assert.Equal(dtToday, CDate(arrRow(2)))
        Assert.True(CDate(arrRow(3)).TimeOfDay > New TimeSpan(10, 0, 0))
        ' Length comes from the Color service's 60-minute OnlineDuration and the cell colour from
        ' its category.
        Assert.Equal({60D, -65536D}, {arrRow(4), arrRow(5)})
        Assert.Equal({"Color", False}, {arrRow(6), arrRow(7)})
        Dim objNew As Appointment = Shown(CStr(arrRow(0)))
        Assert.Equal("Ann Lee", objNew.Room.ToString())
        Assert.Equal(CDate(arrRow(3)).TimeOfDay, objNew.StartTime.TimeOfDay)
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S4_TheAddDialogRefusesWhatIsMissingAndOffersTimeOffNewServicesAndCategories()
        AnswerMessageBoxes()
        ' Any update that sets ItemName to 'Locked' aborts with the message 'locked', which gives
        ' a save the database refuses.
        Execute("CREATE TRIGGER Locked BEFORE UPDATE ON ItemsMainAp WHEN NEW.ItemName = 'Locked' BEGIN SELECT RAISE(ABORT, 'locked'); END")
        Dim lstCategories As New List(Of String)
        Dim lstFailedSave As New List(Of String)
        Dim ptSlot As Point = PointOf(strJane) + New Size(0, 120)
        WhenShown(Of frmApptsEdit)(Sub(f)
                                       ' Three saves, each refused for the first thing still
                                       ' missing: the client, then the service, then a duration of
                                       ' 0. Each refusal is one message, in that order.
                                       f.btnSaveAndClose.PerformClick()
                                       f.txtCustomerName.Text = "Lia Wong"
                                       f.btnSaveAndClose.PerformClick()
                                       f.cmbService1.SelectedItem = "Haircut"
                                       f.cmbDuration.Text = "0"
                                       f.btnSaveAndClose.PerformClick()

                                       WhenShown(Of frmApptsServiceQuickAdd)(Sub(q)
                                                                                 q.txtItemCode.Text = "P1"
                                                                                 q.txtItemName.Text = "Locked"
                                                                                 q.btnSaveAndClose.PerformClick()
                                                                                 ' After the refused save the quick-add form is still
                                                                                 ' open with the name kept. The later save of 'Perm'
                                                                                 ' with 90 minutes is stored under code P1.
                                                                                 lstFailedSave.AddRange({CStr(q.Visible), q.txtItemName.Text})
                                                                                 q.txtItemName.Text = "Perm"
                                                                                 q.cmbDuration.Text = "90"
                                                                                 q.btnSaveAndClose.PerformClick()
                                                                             End Sub)
                                       f.btnNewService.PerformClick()
                                       ' A service added from here is offered at once in the first
                                       ' service list.
                                       Assert.Contains("Perm", f.cmbService1.Items.Cast(Of Object).Select(Function(i) i.ToString()))

                                       WhenShown(Of frmApptsCategoryReference)(Sub(c)
                                                                                   lstCategories.AddRange(c.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.BackColor.ToArgb()))
                                                                                   c.btnClose.PerformClick()
                                                                               End Sub)
                                       f.btnCategoryReference.PerformClick()

                                       f.cmbDuration.Text = "45"
                                       ' A 45-minute time off for the slot's employee, stored with
                                       ' TimeOffColor. No appointment for Lia Wong is kept.
                                       f.btnSetTimeOff.PerformClick()
                                   End Sub)
        Input(Schedule, "OnMouseDoubleClick", Mouse(ptSlot.X, ptSlot.Y, 2))

        ' Only the text after the last colon of each message is compared, dropping whatever
        ' precedes it.
        Assert.Equal({"Invalid Client.", "Invalid Service 1.", "Invalid Duration.", "locked"}, Messages.Select(Function(m) m.Split(":"c).Last().Trim()).ToArray())
        Assert.Equal({"True", "Locked"}, lstFailedSave.ToArray())
        Assert.Empty(Query("select ID from ApAppointmentsMain where CustomerName='Lia Wong'"))
        Assert.Equal({"Cuts -65536"}, lstCategories.ToArray())
        Assert.Equal({"Perm", "Services", "g", 90D}, Query("select ItemName, ItemType, AppID, OnlineDuration from ItemsMainAp where ItemCode='P1'").Single())
        Dim arrTimeOff As Object() = Query("select EmployeeName, Length, CellColor, StartDate from ApAppointmentsMain where CustomerName='Time Off'").Single()
        Assert.Equal({"Ann Lee", 45D, -16744448D}, arrTimeOff.Take(3).ToArray())
        Assert.Equal(dtToday, CDate(arrTimeOff(3)))
        ' One line is expected, where the other tests in this class expect none; the refused save
        ' is this test's only database error.
        Assert.Single(LogLines())
    End Sub

    <Fact>
    Public Sub S5_MovingResizingAndDeletingAreStored()
        ' Drag Jane's appointment into Bob's column, two rows later: a copy there, the old row deleted.
        Dim ptJane As Point = PointOf(strJane)
        Dim ptKim As Point = PointOf(strKim)
        ' 36 pixels down is two rows, which the check below reads as 30 minutes: 9:00 becomes 9:30
        ' in Bob Cruz's column.
        Drag(ptJane, New Point(ptKim.X, ptJane.Y + 36))
        Assert.True(CBool(Row(strJane)(4)))
        ' The move writes a new row with its own RefID, so the moved copy is found by name and
        ' Deleted=0.
        Dim arrMoved As Object() = Query("select EmployeeName, StartTime, RefID from ApAppointmentsMain where CustomerName='Jane Doe' and Deleted=0").Single()
        Assert.Equal("Bob Cruz", arrMoved(0))
        Assert.Equal(New TimeSpan(9, 30, 0), CDate(arrMoved(1)).TimeOfDay)
        Assert.Equal("Bob Cruz", Shown(CStr(arrMoved(2))).Room.ToString())

        ' Drag the bottom edge of Kim's appointment two rows down.
        Dim ptBottom As Point = PointOf(strKim)
        ' Steps down one pixel at a time to the last row still inside Kim's appointment, the edge
        ' a resize grabs.
        Do While Schedule.Visibility.GetAppointmentFromCor(ptBottom.X, ptBottom.Y + 1) IsNot Nothing
            ptBottom.Y += 1
        Loop
        Drag(ptBottom, ptBottom + New Size(0, 36))
        Dim arrKim As Object() = Row(strKim)
        ' Two more rows on the bottom edge turn 30 minutes into 60, while the start stays at
        ' 10:00.
        Assert.Equal(60D, arrKim(3))
        Assert.Equal(New TimeSpan(10, 0, 0), CDate(arrKim(2)).TimeOfDay)

        ' Select it and press Delete.
        Dim ptKimNow As Point = PointOf(strKim)
        Input(Schedule, "OnMouseDown", Mouse(ptKimNow.X, ptKimNow.Y))
        Input(Schedule, "OnMouseUp", Mouse(ptKimNow.X, ptKimNow.Y))
        ' Delete acts on the appointment the click selected. The row is flagged Deleted rather
        ' than removed, and it leaves the schedule.
        Input(Schedule, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.True(CBool(Row(strKim)(4)))
        Assert.Null(Shown(strKim))
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S5_AMoveKeepsWhatTheRowHoldsAndAMoveThatCannotBeStoredKeepsTheOriginal()
        ' A row with no second service and no waiting list, as other programs write them.
        Execute("update ApAppointmentsMain set Service2ID = NULL, WaitingListID = NULL, Ticketed = 1 where RefID='" & strJane & "'")
        Dim ptJane As Point = PointOf(strJane)
        Drag(ptJane, ptJane + New Size(0, 36))
        Assert.Equal({"Haircut", True}, Query("select Service1Name, Ticketed from ApAppointmentsMain where CustomerName='Jane Doe' and Deleted=0").Single())
        Assert.Empty(LogLines())

        ' Every insert now aborts, so the copy a move needs cannot be written.
        Execute("CREATE TRIGGER Full BEFORE INSERT ON ApAppointmentsMain BEGIN SELECT RAISE(ABORT, 'full'); END")
        Dim ptKim As Point = PointOf(strKim)
        Drag(ptKim, ptKim + New Size(0, 36))
        ' The failed move leaves the original row undeleted and drawn where it was, with one
        ' logged line.
        Assert.False(CBool(Row(strKim)(4)))
        Assert.Equal(ptKim, PointOf(strKim))
        Assert.Single(LogLines())
    End Sub

    <Fact>
    Public Sub S6_ExportWritesTheLoadedAppointmentsToAVCalendarFile()
        AnswerMessageBoxes()
        objBook.ExportToVCalendarToolStripMenuItem.PerformClick()
        ' The expected file name is the Personal folder joined with a backslash and Ap.vcs, and
        ' the only message reports it.
        Dim strFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Ap.vcs"
        Assert.Equal({"Schedule has been saved to " & strFile}, Messages.ToArray())
        Dim arrLines As String() = File.ReadAllLines(strFile)
        Assert.Equal({"BEGIN:VCALENDAR", "VERSION:1.0"}, arrLines.Take(2).ToArray())
        ' Only today's two appointments, the ones loaded in the day view, are exported; tomorrow's
        ' and the old visit are not.
        Assert.Equal(2, arrLines.Count(Function(l) l = "BEGIN:VEVENT"))
        Assert.Contains("DTSTART:" & dtToday.ToString("yyyyMMdd") & "T090000", arrLines)
        ' Jane's 30-minute Haircut at 9:00 ends at 9:30.
        Assert.Contains("DTEND:" & dtToday.ToString("yyyyMMdd") & "T093000", arrLines)
        Assert.Contains("SUMMARY:09:00 Jane Doe Haircut", arrLines)
        Assert.Contains("SUMMARY:10:00 Kim Park Haircut", arrLines)
    End Sub

End Class
