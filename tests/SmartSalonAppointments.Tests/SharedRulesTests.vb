Imports Xunit

''' <summary>The rules of the shared members that every screen rests on.</summary>
Public Class SharedRulesTests
    Inherits SalonTest

    <Fact>
    Public Sub EachPlaceholderRowIsNewAndItsIDIsReturned()
        ' GetMainID is called twice on the same table and column. The test expects each call to
        ' insert a fresh placeholder row whose CategoryName is '*' and to return that row's ID, so
        ' the second ID is the first plus one and both rows remain.
        Dim intFirst As Integer = GetMainID("ServiceCategoriesMain", "CategoryName")
        Dim intSecond As Integer = GetMainID("ServiceCategoriesMain", "CategoryName")
        Assert.Equal(intFirst + 1, intSecond)
        Assert.Equal({CLng(intFirst), CLng(intSecond)}, Query("select ID from ServiceCategoriesMain where CategoryName='*' order by ID").Select(Function(r) CLng(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub ThisProgramsAppIDIsAddedOnceAndRemovedAlone()
        ' The IDs 1, 2 and 3 used below depend on EmployeesMain starting empty in the copied
        ' database: row 1 holds 'x', row 2 holds 'xg' and row 3 has no AppID.
        Execute("insert into EmployeesMain (FullName, AppID) values ('Other', 'x')")
        Execute("insert into EmployeesMain (FullName, AppID) values ('Shared', 'xg')")
        Execute("insert into EmployeesMain (FullName) values ('New')")
        ' WriteAppID appends 'g' only when it is missing: 'x' becomes 'xg', 'xg' stays 'xg', and a
        ' null becomes 'g'.
        Assert.Equal({"xg", "xg", "g"}, {WriteAppID("EmployeesMain", 1), WriteAppID("EmployeesMain", 2), WriteAppID("EmployeesMain", 3)})
        ' Only row 2 counts as having the AppID. Rows 1 and 3 still report False, so WriteAppID
        ' returns the new value without storing it.
        Assert.Equal({False, True, False}, {AppIDAlreadyExists("EmployeesMain", 1), AppIDAlreadyExists("EmployeesMain", 2), AppIDAlreadyExists("EmployeesMain", 3)})
        ' RemoveAppID strips just the 'g', leaving the other program's 'x' in place.
        RemoveAppID("EmployeesMain", 2)
        Assert.Equal("x", Query("select AppID from EmployeesMain where ID=2").Single()(0))
        ' AppIDLength counts characters: 'x' gives 1 and a null AppID gives 0.
        Assert.Equal(1, AppIDLength("EmployeesMain", 2))
        Assert.Equal(0, AppIDLength("EmployeesMain", 3))
    End Sub

    <Fact>
    Public Sub TheSortOrderNumbersTheBooksEmployeesByLastName()
        ' Only rows that both contain 'g' and have IncludeInApptNotebookAp set to 1 are numbered,
        ' in LastName order: Cruz gets 1 and Lee gets 2. Abe lacks 'g' and Able is excluded, so
        ' their order stays null, which prints as an empty string.
        Execute("insert into EmployeesMain (LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Lee', 'Ann Lee', 'g', 1)")
        Execute("insert into EmployeesMain (LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Cruz', 'Bob Cruz', 'xg', 1)")
        Execute("insert into EmployeesMain (LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Abe', 'Not Here', 'x', 1)")
        Execute("insert into EmployeesMain (LastName, FullName, AppID, IncludeInApptNotebookAp) values ('Able', 'Not Booked', 'g', 0)")
        UpdateEmployeeSortOrder()
        Assert.Equal({"Ann Lee 2", "Bob Cruz 1", "Not Here ", "Not Booked "},
                     Query("select FullName, NotebookSortOrderAp from EmployeesMain order by ID").Select(Function(r) r(0) & " " & r(1).ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub TheWeekStartsOnTheSettingsFirstDayAndTheMonthRunsToItsLastDay()
        ' 20 Dec 2026 is a Sunday, and the splash seeds Sunday as the first day, so the week runs
        ' from that day to the following Saturday.
        Dim dtSunday As New Date(2026, 12, 20)
        GetWeekMonthViewDates(dtSunday, "WeekView")
        Assert.Equal({dtSunday, dtSunday.AddDays(6)}, {dtPublicApptStartDate, dtPublicApptEndDate})
        ' The setting is read again on each call. With Monday first, the same Sunday closes the
        ' week that began on Monday 14 Dec.
        Execute("update SettingsAp set FirstDayOfWeek='Monday'")
        GetWeekMonthViewDates(dtSunday, "WeekView")
        Assert.Equal({New Date(2026, 12, 14), dtSunday}, {dtPublicApptStartDate, dtPublicApptEndDate})
        ' 2028 is a leap year, so a date in February gives 1 to 29 February.
        GetWeekMonthViewDates(New Date(2028, 2, 10), "MonthView")
        Assert.Equal({New Date(2028, 2, 1), New Date(2028, 2, 29)}, {dtPublicApptStartDate, dtPublicApptEndDate})
    End Sub

    <Fact>
    Public Sub SettingsReadAsEmptyFalseOrNullWhenTheyAreNotThere()
        ' Website is never set, so it reads as an empty string. Numbers come back as Decimal.
        Execute("update SettingsMain set BusinessName='Cuts', WorkdayLength=7")
        Assert.Equal({"Cuts", ""}, {GetStringSetting("SettingsMain", "BusinessName"), GetStringSetting("SettingsMain", "Website")})
        Assert.Equal(7D, GetNumberSetting("SettingsMain", "WorkdayLength"))
        Execute("update SettingsMain set WorkdayLength=NULL")
        Assert.True(IsDBNull(GetNumberSetting("SettingsMain", "WorkdayLength")))
        ' RoundedCorners is True and AllowViewPrintHours is False as the splash seeds them.
        Assert.Equal({True, False}, {GetBooleanSetting("SettingsAp", "RoundedCorners"), GetBooleanSetting("SettingsAp", "AllowViewPrintHours")})
        ' With both settings rows gone, the readers fall back to "", DBNull and False, and nothing
        ' is logged.
        Execute("delete from SettingsMain")
        Execute("delete from SettingsAp")
        Assert.Equal("", GetStringSetting("SettingsMain", "BusinessName"))
        Assert.True(IsDBNull(GetNumberSetting("SettingsMain", "WorkdayLength")))
        Assert.False(GetBooleanSetting("SettingsAp", "RoundedCorners"))
        Assert.Empty(LogLines())
    End Sub

End Class
