' Declares one Sub per database table (shop settings, appointments, suppliers, symptoms, vehicle
' makes, equipment types, recurring appointments and fleet vehicles). Each Sub passes the table's
' name to CreateTable and then to one helper call per column, choosing NumericField, TextField
' (with an extra number), MemoField, BooleanField or DateField for each column. Every Sub that
' names columns calls CreateTable before any of those column calls, and it holds the name in a
' local string so every call targets the same table. The only state the Subs share is the
' module-level strPublicProcedureName, which each catch block overwrites just before logging. An
' exception ends the rest of that Sub, is passed to LogError and is not rethrown, so a caller that
' runs several of these Subs in turn still reaches the later ones.
Partial Module modCheckTables


    ''' <summary>
    ''' Makes 54 column calls after CreateTable, the most of any settings table here. Its first 25
    ''' columns match SettingsFo in names, helpers and order, except that CurrentReturnNumber and
    ''' ReturnFooter appear only here.
    ''' </summary>
    Sub SettingsSs()

        Try

            ' Every call below takes this variable rather than its own literal, so renaming the
            ' table means changing only this string.
            Dim strTableName As String = "SettingsSs"

            ' All calls in the Sub share one Try, so if this call throws, none of the 54 column
            ' calls is made.
            CreateTable(strTableName)

            ' Column calls run in order; if one throws, the calls before it have already been made
            ' and the calls after it in this Sub are skipped.
            NumericField(strTableName, "OnlineCustID")
            NumericField(strTableName, "AwardPoint")
            NumericField(strTableName, "RedemptionPoint")
            ' TextField is the only helper given a third argument. In this table that number
            ' ranges from 10 (OvertimeType) to 250 (PaymoverAccountToken).
            TextField(strTableName, "FirstDayOfWeek", 50)
            NumericField(strTableName, "CurrentPayReceiptNumber")
            BooleanField(strTableName, "PrintInvoices")
            BooleanField(strTableName, "UpdateInventory")
            ' AutoCreateSalesTickets here and AutoCreateSalesTicket further down are different
            ' strings, so they are passed as two separate columns. CurrentPayReceiptNumber and
            ' CurrentPaymentReceiptNumber are likewise two distinct names.
            BooleanField(strTableName, "AutoCreateSalesTickets")
            BooleanField(strTableName, "RoundedCorners")
            BooleanField(strTableName, "GradientBackground")
            NumericField(strTableName, "CurrentSalesTicketNumber")
            NumericField(strTableName, "CurrentReturnNumber")
            BooleanField(strTableName, "PrintSalesTickets")
            BooleanField(strTableName, "UseGiftCerts")
            NumericField(strTableName, "CurrentPaymentReceiptNumber")
            ' MemoField takes no number, unlike TextField. This footer goes through MemoField,
            ' while the three ReceiptFooterLine columns at the end of the Sub go through TextField
            ' with 50 each.
            MemoField(strTableName, "PaymentReceiptFooter")
            MemoField(strTableName, "ReturnFooter")
            MemoField(strTableName, "ValidateLogin")
            MemoField(strTableName, "AdminPassword")
            DateField(strTableName, "AdminPasswordLastUpdated")
            BooleanField(strTableName, "AutoCreateSalesTicket")
            TextField(strTableName, "OnlineCustomerPassword", 50)
            BooleanField(strTableName, "UseEmployeeSchedule")
            NumericField(strTableName, "CurrentGiftCertNumber")
            NumericField(strTableName, "TimeOffColor")
            ' The columns from here to the end of the Sub appear only in this settings table, not
            ' in SettingsFo or SettingsBa.
            BooleanField(strTableName, "UseEmployeeServiceExclusions")
            BooleanField(strTableName, "EnableLoyaltyPoints")
            TextField(strTableName, "SMSSuffix1", 50)
            TextField(strTableName, "SMSCarrier1", 50)
            BooleanField(strTableName, "EnableSMSDayCloseReports")
            ' SMSDayCloseReportTime and SMSAppointmentReminderTime are given to TextField, not
            ' DateField, so these times are declared as text columns. Code that reads them has to
            ' parse the string itself.
            TextField(strTableName, "SMSDayCloseReportTime", 50)
            TextField(strTableName, "Mgr1CellPhoneNumber", 50)
            BooleanField(strTableName, "EnableSMAppointmentReminder")
            TextField(strTableName, "SMSAppointmentReminderTime", 50)
            MemoField(strTableName, "SMSAppointmentReminderMessage")
            BooleanField(strTableName, "AllowTanPkgUpgrades")
            TextField(strTableName, "RoundingType", 20)
            BooleanField(strTableName, "AllowViewPrintHours")
            BooleanField(strTableName, "RequireEmployeeLogin")
            BooleanField(strTableName, "UseSSN")
            TextField(strTableName, "OvertimeType", 10)
            ' DailyWeeklyOvertimeHours is numeric, while the OvertimeType just above it is text
            ' with 10.
            NumericField(strTableName, "DailyWeeklyOvertimeHours")
            BooleanField(strTableName, "AutoSizeColumns")
            BooleanField(strTableName, "ColorDayOff")
            BooleanField(strTableName, "ColorTimeOff")
            BooleanField(strTableName, "EnableReminders")
            TextField(strTableName, "DefaultApptInterval", 20)
            BooleanField(strTableName, "EnablePaymoverCCProcessing")
            BooleanField(strTableName, "PaymoverEnableForBoothRenters")
            ' The 250 passed here is the largest number given to TextField anywhere in this
            ' module. The next largest is 200, for YearMakeModelUnitNumber in FleetVehiclesMain.
            TextField(strTableName, "PaymoverAccountToken", 250)
            NumericField(strTableName, "CurrentPaymoverOrderID")
            TextField(strTableName, "ReceiptFooterLine1", 50)
            TextField(strTableName, "ReceiptFooterLine2", 50)
            TextField(strTableName, "ReceiptFooterLine3", 50)

        Catch ex As Exception
            ' GetCurrentMethod returns the method that is running, so Name yields this Sub's name,
            ' SettingsSs, with no hard-coded string. The value is stored in the shared
            ' strPublicProcedureName, which every catch in this module overwrites.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            ' A failure here logs "modCheckTables: SettingsSs: " followed by the exception message
            ' and a trailing space. The exception is then swallowed, so the caller gets no error
            ' beyond this log entry.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Assigns a table name but calls no helper, so running it never calls CreateTable for
    ''' SettingsRs and never names a column.
    ''' </summary>
    Sub SettingsRs()

        Try

            Dim strTableName As String = "SettingsRs"

        Catch ex As Exception
            ' Because the name comes from reflection, the log would read SettingsRs here even if
            ' this catch block were copied unchanged from another Sub.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Calls CreateTable and then 23 columns. Their names, helpers and order are the same as the
    ''' first 25 columns of SettingsSs, minus CurrentReturnNumber and ReturnFooter. Each Sub holds
    ''' its own list, so editing a shared column in one list leaves the other list unchanged.
    ''' </summary>
    Sub SettingsFo()

        Try

            Dim strTableName As String = "SettingsFo"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            NumericField(strTableName, "AwardPoint")
            NumericField(strTableName, "RedemptionPoint")
            TextField(strTableName, "FirstDayOfWeek", 50)
            NumericField(strTableName, "CurrentPayReceiptNumber")
            BooleanField(strTableName, "PrintInvoices")
            BooleanField(strTableName, "UpdateInventory")
            BooleanField(strTableName, "AutoCreateSalesTickets")
            BooleanField(strTableName, "RoundedCorners")
            BooleanField(strTableName, "GradientBackground")
            NumericField(strTableName, "CurrentSalesTicketNumber")
            BooleanField(strTableName, "PrintSalesTickets")
            BooleanField(strTableName, "UseGiftCerts")
            NumericField(strTableName, "CurrentPaymentReceiptNumber")
            ' This table has PaymentReceiptFooter as memo but none of the ReceiptFooterLine text
            ' columns that SettingsSs has.
            MemoField(strTableName, "PaymentReceiptFooter")
            MemoField(strTableName, "ValidateLogin")
            MemoField(strTableName, "AdminPassword")
            DateField(strTableName, "AdminPasswordLastUpdated")
            BooleanField(strTableName, "AutoCreateSalesTicket")
            TextField(strTableName, "OnlineCustomerPassword", 50)
            BooleanField(strTableName, "UseEmployeeSchedule")
            NumericField(strTableName, "CurrentGiftCertNumber")
            NumericField(strTableName, "TimeOffColor")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same column names and helper kinds as SettingsFo, but it lists them separately and
    ''' in a different order.
    ''' </summary>
    Sub SettingsBa()

        Try

            Dim strTableName As String = "SettingsBa"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            NumericField(strTableName, "AwardPoint")
            NumericField(strTableName, "RedemptionPoint")
            TextField(strTableName, "FirstDayOfWeek", 50)
            NumericField(strTableName, "CurrentPayReceiptNumber")
            BooleanField(strTableName, "PrintInvoices")
            BooleanField(strTableName, "UpdateInventory")
            BooleanField(strTableName, "AutoCreateSalesTickets")
            NumericField(strTableName, "CurrentGiftCertNumber")

            ' The blank line above does not change anything: these calls run in the same Try and
            ' against the same table as the calls before it.
            BooleanField(strTableName, "RoundedCorners")
            BooleanField(strTableName, "GradientBackground")
            NumericField(strTableName, "CurrentSalesTicketNumber")
            BooleanField(strTableName, "PrintSalesTickets")
            BooleanField(strTableName, "UseGiftCerts")
            NumericField(strTableName, "CurrentPaymentReceiptNumber")
            MemoField(strTableName, "PaymentReceiptFooter")
            MemoField(strTableName, "ValidateLogin")
            MemoField(strTableName, "AdminPassword")
            DateField(strTableName, "AdminPasswordLastUpdated")
            BooleanField(strTableName, "AutoCreateSalesTicket")
            TextField(strTableName, "OnlineCustomerPassword", 50)
            BooleanField(strTableName, "UseEmployeeSchedule")
            NumericField(strTableName, "CurrentGiftCertNumber")
            NumericField(strTableName, "TimeOffColor")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Holds no table name and has an empty Try block, so calling it makes no helper calls and its
    ''' catch has nothing to catch.
    ''' </summary>
    Sub SettingsTC()

        Try


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes 44 column calls. The first 42 match FoAppointmentsMain and BaAppointmentsMain in
    ''' names, helpers and order, and ServiceDescription and Notes follow at the end.
    ''' </summary>
    Sub SsAppointmentsMain()

        Try

            Dim strTableName As String = "SsAppointmentsMain"

            CreateTable(strTableName)

            ' StartDate and StartTime both go through DateField, so the day and the time of day
            ' are kept as two separate date columns, not one combined value.
            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "Phone", 50)
            TextField(strTableName, "EmployeeName", 100)
            ' CellColor is numeric, as TimeOffColor is in SettingsSs, so colours in these tables
            ' are stored as numbers rather than names.
            NumericField(strTableName, "CellColor")
            NumericField(strTableName, "Length")
            BooleanField(strTableName, "CheckedOut")
            NumericField(strTableName, "SalesTicketsMainID")
            BooleanField(strTableName, "CustomerInService")
            BooleanField(strTableName, "CustomerArrived")
            BooleanField(strTableName, "Deleted")
            BooleanField(strTableName, "NoShow")
            TextField(strTableName, "ContactPhone", 50)
            TextField(strTableName, "ApptType", 50)
            BooleanField(strTableName, "SentReminderEmail")
            BooleanField(strTableName, "Ticketed")
            BooleanField(strTableName, "Scheduled")
            NumericField(strTableName, "RecurringID")
            NumericField(strTableName, "ServiceCategoryID")
            TextField(strTableName, "RefID", 50)
            TextField(strTableName, "Subject", 50)
            MemoField(strTableName, "Details")
            ' Services are flattened into five numbered pairs of an ID and a name. Each ID goes
            ' through NumericField, and adding a sixth service means new column calls in each
            ' appointments Sub.
            NumericField(strTableName, "Service1ID")
            TextField(strTableName, "Service1Name", 50)
            NumericField(strTableName, "Service2ID")
            TextField(strTableName, "Service2Name", 50)
            NumericField(strTableName, "Service3ID")
            TextField(strTableName, "Service3Name", 50)
            NumericField(strTableName, "Service4ID")
            TextField(strTableName, "Service4Name", 50)
            NumericField(strTableName, "Service5ID")
            MemoField(strTableName, "Service5Name")
            ' The six Alarm columns (one text column and five Boolean columns) are stored on each
            ' appointment row.
            TextField(strTableName, "AlarmWindowText", 50)
            BooleanField(strTableName, "AlarmIsArmed")
            BooleanField(strTableName, "AlarmReminder")
            BooleanField(strTableName, "AlarmAllowOpen")
            BooleanField(strTableName, "AlarmAllowSnooze")
            BooleanField(strTableName, "AlarmWasDismissed")
            BooleanField(strTableName, "Uploaded")
            NumericField(strTableName, "WaitingListID")
            ' ServiceDescription and Notes are the only two columns this table has beyond
            ' FoAppointmentsMain and BaAppointmentsMain.
            MemoField(strTableName, "ServiceDescription")
            MemoField(strTableName, "Notes")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the same 42 column calls as BaAppointmentsMain, in the same order. These are also the
    ''' first 42 calls of SsAppointmentsMain. Each Sub holds its own list, so a change to one
    ''' appointments table must be repeated in the others.
    ''' </summary>
    Sub FoAppointmentsMain()

        Try

            Dim strTableName As String = "FoAppointmentsMain"

            CreateTable(strTableName)

            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "Phone", 50)
            TextField(strTableName, "EmployeeName", 100)
            NumericField(strTableName, "CellColor")
            NumericField(strTableName, "Length")
            BooleanField(strTableName, "CheckedOut")
            NumericField(strTableName, "SalesTicketsMainID")
            BooleanField(strTableName, "CustomerInService")
            BooleanField(strTableName, "CustomerArrived")
            BooleanField(strTableName, "Deleted")
            BooleanField(strTableName, "NoShow")
            TextField(strTableName, "ContactPhone", 50)
            TextField(strTableName, "ApptType", 50)
            BooleanField(strTableName, "SentReminderEmail")
            BooleanField(strTableName, "Ticketed")
            BooleanField(strTableName, "Scheduled")
            NumericField(strTableName, "RecurringID")
            NumericField(strTableName, "ServiceCategoryID")
            TextField(strTableName, "RefID", 50)
            TextField(strTableName, "Subject", 50)
            MemoField(strTableName, "Details")
            NumericField(strTableName, "Service1ID")
            TextField(strTableName, "Service1Name", 50)
            NumericField(strTableName, "Service2ID")
            TextField(strTableName, "Service2Name", 50)
            NumericField(strTableName, "Service3ID")
            TextField(strTableName, "Service3Name", 50)
            NumericField(strTableName, "Service4ID")
            TextField(strTableName, "Service4Name", 50)
            NumericField(strTableName, "Service5ID")
            MemoField(strTableName, "Service5Name")
            TextField(strTableName, "AlarmWindowText", 50)
            BooleanField(strTableName, "AlarmIsArmed")
            BooleanField(strTableName, "AlarmReminder")
            BooleanField(strTableName, "AlarmAllowOpen")
            BooleanField(strTableName, "AlarmAllowSnooze")
            BooleanField(strTableName, "AlarmWasDismissed")
            BooleanField(strTableName, "Uploaded")
            NumericField(strTableName, "WaitingListID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the same 42 column calls as FoAppointmentsMain, ending at WaitingListID, with no
    ''' ServiceDescription or Notes.
    ''' </summary>
    Sub BaAppointmentsMain()

        Try

            Dim strTableName As String = "BaAppointmentsMain"

            CreateTable(strTableName)

            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "Phone", 50)
            TextField(strTableName, "EmployeeName", 100)
            NumericField(strTableName, "CellColor")
            NumericField(strTableName, "Length")
            BooleanField(strTableName, "CheckedOut")
            NumericField(strTableName, "SalesTicketsMainID")
            BooleanField(strTableName, "CustomerInService")
            BooleanField(strTableName, "CustomerArrived")
            BooleanField(strTableName, "Deleted")
            BooleanField(strTableName, "NoShow")
            TextField(strTableName, "ContactPhone", 50)
            TextField(strTableName, "ApptType", 50)
            BooleanField(strTableName, "SentReminderEmail")
            BooleanField(strTableName, "Ticketed")
            BooleanField(strTableName, "Scheduled")
            NumericField(strTableName, "RecurringID")
            NumericField(strTableName, "ServiceCategoryID")
            TextField(strTableName, "RefID", 50)
            TextField(strTableName, "Subject", 50)
            MemoField(strTableName, "Details")
            NumericField(strTableName, "Service1ID")
            TextField(strTableName, "Service1Name", 50)
            NumericField(strTableName, "Service2ID")
            TextField(strTableName, "Service2Name", 50)
            NumericField(strTableName, "Service3ID")
            TextField(strTableName, "Service3Name", 50)
            NumericField(strTableName, "Service4ID")
            TextField(strTableName, "Service4Name", 50)
            NumericField(strTableName, "Service5ID")
            MemoField(strTableName, "Service5Name")
            TextField(strTableName, "AlarmWindowText", 50)
            BooleanField(strTableName, "AlarmIsArmed")
            BooleanField(strTableName, "AlarmReminder")
            BooleanField(strTableName, "AlarmAllowOpen")
            BooleanField(strTableName, "AlarmAllowSnooze")
            BooleanField(strTableName, "AlarmWasDismissed")
            BooleanField(strTableName, "Uploaded")
            NumericField(strTableName, "WaitingListID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes 13 column calls. The customer is recorded by CustomerName, text with 75, rather than
    ''' by a numeric ID, and EmailAddress and ContactPhone go through MemoField.
    ''' </summary>
    Sub SsAppointmentsDownloaded()

        Try

            Dim strTableName As String = "SsAppointmentsDownloaded"

            CreateTable(strTableName)

            TextField(strTableName, "CustomerName", 75)
            MemoField(strTableName, "EmailAddress")
            MemoField(strTableName, "ContactPhone")
            NumericField(strTableName, "EmployeeID")
            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            ' Services are kept as five numeric IDs with no name columns, unlike the appointments
            ' Main tables.
            NumericField(strTableName, "Service1ID")
            NumericField(strTableName, "Service2ID")
            NumericField(strTableName, "Service3ID")
            NumericField(strTableName, "Service4ID")
            NumericField(strTableName, "Service5ID")
            ' Booked goes through NumericField, not BooleanField, here and in
            ' BaAppointmentsOnline, so the column is declared as a number rather than a yes/no
            ' flag.
            NumericField(strTableName, "Booked")
            MemoField(strTableName, "Comments")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Matches SsAppointmentsDownloaded column for column except the first, where a numeric
    ''' CustomerID takes the place of the text CustomerName.
    ''' </summary>
    Sub BaAppointmentsOnline()

        Try

            Dim strTableName As String = "BaAppointmentsOnline"

            CreateTable(strTableName)
            NumericField(strTableName, "CustomerID")
            MemoField(strTableName, "EmailAddress")
            MemoField(strTableName, "ContactPhone")
            NumericField(strTableName, "EmployeeID")
            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "Service1ID")
            NumericField(strTableName, "Service2ID")
            NumericField(strTableName, "Service3ID")
            NumericField(strTableName, "Service4ID")
            NumericField(strTableName, "Service5ID")
            NumericField(strTableName, "Booked")
            MemoField(strTableName, "Comments")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes 19 column calls. SuppliersMainFl makes the same calls in the same order, except that
    ''' it has no AppID.
    ''' </summary>
    Sub SuppliersMain()

        Try

            Dim strTableName As String = "SuppliersMain"

            CreateTable(strTableName)

            ' OnlineCustID is the first column of each settings table with columns, both supplier
            ' tables, SymptomsMain and VehiclesMakesModels. It does not appear in the appointment,
            ' equipment, recurring or fleet tables.
            NumericField(strTableName, "OnlineCustID")
            TextField(strTableName, "CompanyName", 100)
            TextField(strTableName, "Address", 100)
            TextField(strTableName, "City", 50)
            TextField(strTableName, "State", 50)
            TextField(strTableName, "PostalCode", 50)
            TextField(strTableName, "ContactFirstName", 50)
            TextField(strTableName, "ContactLastName", 50)
            TextField(strTableName, "ContactEmail", 50)
            TextField(strTableName, "Phone1", 50)
            TextField(strTableName, "Phone2", 50)
            TextField(strTableName, "Fax", 50)
            ' CreditLimit and NetTerms go through TextField with 10, so even the credit limit is
            ' declared as text. Code that does arithmetic on it has to convert the string first.
            TextField(strTableName, "CreditLimit", 10)
            TextField(strTableName, "NetTerms", 10)
            TextField(strTableName, "AccountNumber", 50)
            MemoField(strTableName, "Comments")
            MemoField(strTableName, "ImageName")
            ' AppID is text with 50 here and in SymptomsMain, but text with 20 in
            ' VehiclesMakesModels.
            TextField(strTableName, "AppID", 50)
            TextField(strTableName, "Website", 100)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes 18 column calls, the same as SuppliersMain with AppID left out. Website therefore
    ''' follows ImageName directly.
    ''' </summary>
    Sub SuppliersMainFl()

        Try

            Dim strTableName As String = "SuppliersMainFl"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            TextField(strTableName, "CompanyName", 100)
            TextField(strTableName, "Address", 100)
            TextField(strTableName, "City", 50)
            TextField(strTableName, "State", 50)
            TextField(strTableName, "PostalCode", 50)
            TextField(strTableName, "ContactFirstName", 50)
            TextField(strTableName, "ContactLastName", 50)
            TextField(strTableName, "ContactEmail", 50)
            TextField(strTableName, "Phone1", 50)
            TextField(strTableName, "Phone2", 50)
            TextField(strTableName, "Fax", 50)
            TextField(strTableName, "CreditLimit", 10)
            TextField(strTableName, "NetTerms", 10)
            TextField(strTableName, "AccountNumber", 50)
            MemoField(strTableName, "Comments")
            MemoField(strTableName, "ImageName")
            TextField(strTableName, "Website", 100)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Calls CreateTable and then four columns: OnlineCustID, a 50-wide SymptomName, a memo Detail
    ''' and a 50-wide AppID.
    ''' </summary>
    Sub SymptomsMain()

        Try

            Dim strTableName As String = "SymptomsMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            TextField(strTableName, "SymptomName", 50)
            MemoField(strTableName, "Detail")
            TextField(strTableName, "AppID", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Holds no table name and has an empty Try block, so calling it makes no helper calls.
    ''' </summary>
    Sub TimeTransactions()

        Try



        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Each row holds one Make and one Model, each text with 50, so a make with several models
    ''' repeats the make on each row.
    ''' </summary>
    Sub VehiclesMakesModels()

        Try

            Dim strTableName As String = "VehiclesMakesModels"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            TextField(strTableName, "Make", 50)
            TextField(strTableName, "Model", 50)
            TextField(strTableName, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Calls CreateTable and then a single column, a text EquipmentType with 50.
    ''' </summary>
    Sub EquipmentTypesRs()

        Try

            Dim strTableName As String = "EquipmentTypesRs"

            CreateTable(strTableName)

            TextField(strTableName, "EquipmentType", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' TypeOfRecur goes through TextField with 50, so the recurrence kind is stored as a string
    ''' rather than a numeric code.
    ''' </summary>
    Sub SSRecurringAppointments()

        Try

            Dim strTableName As String = "SSRecurringAppointments"

            CreateTable(strTableName)

            DateField(strTableName, "DateCreated")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "TypeOfRecur", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Makes 26 column calls after CreateTable. VehicleYear is text with 10 rather than numeric,
    ''' while Odometer is numeric.
    ''' </summary>
    Sub FleetVehiclesMain()

        Try

            Dim strTableName As String = "FleetVehiclesMain"

            CreateTable(strTableName)

            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "VehicleYear", 10)
            TextField(strTableName, "Make", 50)
            TextField(strTableName, "Model", 50)
            ' The numbers leave room for joined values: VehicleYear 10 plus Make 50 plus Model 50
            ' is 110, under 150. Adding UnitNumber's 50 gives 160, under 200.
            TextField(strTableName, "YearMakeModel", 150)
            TextField(strTableName, "YearMakeModelUnitNumber", 200)
            TextField(strTableName, "BodyType", 50)
            NumericField(strTableName, "Odometer")
            TextField(strTableName, "OwnershipType", 50)
            TextField(strTableName, "TagNumber", 50)
            TextField(strTableName, "UnitNumber", 50)
            NumericField(strTableName, "PrimaryOperatorID")
            TextField(strTableName, "Location", 50)
            TextField(strTableName, "Department", 50)
            TextField(strTableName, "Category", 50)
            ' Six DateField calls follow in a row, RegistrationDate through CustomDate. They are
            ' followed by four 50-wide CustomField text columns.
            DateField(strTableName, "RegistrationDate")
            DateField(strTableName, "TransactionDate")
            DateField(strTableName, "InspectionDate")
            DateField(strTableName, "EmissionsDate")
            DateField(strTableName, "InsuranceDate")
            DateField(strTableName, "CustomDate")
            TextField(strTableName, "CustomField1", 50)
            TextField(strTableName, "CustomField2", 50)
            TextField(strTableName, "CustomField3", 50)
            TextField(strTableName, "CustomField4", 50)
            MemoField(strTableName, "Notes")

        Catch ex As Exception
            ' An exception from any of the 26 column calls stops the rest of this Sub and is
            ' logged as FleetVehiclesMain.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
