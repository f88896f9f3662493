Partial Module modCheckTables

    ''' <summary>
    ''' Ensures the tan appointment table and its columns. The Sub name is the same as the table
    ''' name, so the procedure name logged in the Catch also names the table.
    ''' </summary>
    Public Sub SsTanAppointmentsMain()
        ' The Try covers the CreateTable call and every field call below it, so any exception from
        ' them ends up in the single Catch at the bottom of this Sub.
        Try
            ' tableName is the only place the table name appears. Every call below passes this
            ' local, so changing the string here moves all 35 column calls to the new table at
            ' once, while the logged name still comes from the Sub itself.
            Dim tableName As String = "SsTanAppointmentsMain"
            ' CreateTable runs before any field call so the columns have a table to go into. If it
            ' throws, control goes straight to Catch and no field call in this Sub runs.
            CreateTable(tableName)

            ' Fields are checked one call at a time in this order. An exception from any call
            ' skips every call after it, so one failing field leaves the later fields of this
            ' table unchecked in this pass. Other tables are not affected, because each Sub has
            ' its own Try.
            DateField(tableName, "StartDate")
            ' StartTime is checked with DateField, the same kind as StartDate, so the
            ' appointment's time is kept in its own date-kind column.
            DateField(tableName, "StartTime")
            ' CustomerID is kept as a number, and CustomerName and Phone are kept as text beside
            ' it in the same row.
            NumericField(tableName, "CustomerID")
            ' Only TextField calls pass a third argument, the column length. Here that is 100 for
            ' CustomerName, 50 for Phone and 100 for BedName.
            TextField(tableName, "CustomerName", 100)
            TextField(tableName, "Phone", 50)
            TextField(tableName, "BedName", 100)
            NumericField(tableName, "CellColor")
            NumericField(tableName, "Length")
            BooleanField(tableName, "CheckedOut")
            NumericField(tableName, "SalesTicketsMainID")
            BooleanField(tableName, "CustomerInService")
            BooleanField(tableName, "CustomerArrived")
            BooleanField(tableName, "Deleted")
            BooleanField(tableName, "NoShow")
            ' ContactPhone is a second phone column with the same length, 50, as Phone above.
            TextField(tableName, "ContactPhone", 50)
            TextField(tableName, "ApptType", 50)
            BooleanField(tableName, "SentReminderEmail")
            BooleanField(tableName, "Ticketed")
            BooleanField(tableName, "Scheduled")
            NumericField(tableName, "RecurringID")
            NumericField(tableName, "ServiceCategoryID")
            ' RefID is a text column of length 50 rather than a numeric ID like RecurringID and
            ' ServiceCategoryID before it.
            TextField(tableName, "RefID", 50)
            TextField(tableName, "Subject", 50)
            ' Details is a MemoField and takes no length argument, while Subject just before it is
            ' capped at 50 by TextField.
            MemoField(tableName, "Details")
            NumericField(tableName, "TanServiceID")
            TextField(tableName, "TanServiceName", 50)
            ' AlarmWindowText is the only text column in the alarm group. The five Alarm booleans
            ' that follow are each checked with their own call.
            TextField(tableName, "AlarmWindowText", 50)
            BooleanField(tableName, "AlarmIsArmed")
            BooleanField(tableName, "AlarmReminder")
            BooleanField(tableName, "AlarmAllowOpen")
            BooleanField(tableName, "AlarmAllowSnooze")
            BooleanField(tableName, "AlarmWasDismissed")
            BooleanField(tableName, "Uploaded")
            NumericField(tableName, "WaitingListID")
            ' ServiceType is the last column checked, so it is also the first to be left unchecked
            ' if any earlier call throws.
            TextField(tableName, "ServiceType", 20)

        Catch ex As Exception
            ' strPublicProcedureName is not declared here, so it is shared at module level and
            ' each Catch overwrites it. GetCurrentMethod.Name gives the Sub name, for example
            ' "SsTanAppointmentsMain".
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Example log text: "modCheckTables: SsTanAppointmentsMain: <message> ", with a
            ' trailing space. The exception is not rethrown, so the caller never sees it.
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern: the table is created first, then each column is checked in order, and
    ''' the first failure ends the Sub.
    ''' </summary>
    Public Sub SettingsSp()
        ' Same Try layout as above, so one exception anywhere in this Sub stops the rest of the
        ' SettingsSp column calls.
        Try
            Dim tableName As String = "SettingsSp"
            CreateTable(tableName)

            ' RoundingType uses length 20, and OvertimeType further down uses length 10.
            TextField(tableName, "RoundingType", 20)
            BooleanField(tableName, "AllowViewPrintHours")
            BooleanField(tableName, "RequireEmployeeLogin")
            BooleanField(tableName, "UseSSN")
            ' AdminPassword is a MemoField here, the same kind that SettingsSt uses for its own
            ' AdminPassword column.
            MemoField(tableName, "AdminPassword")
            TextField(tableName, "OvertimeType", 10)
            ' DailyWeeklyOvertimeHours is numeric, so it holds a number and not a text rule like
            ' OvertimeType.
            NumericField(tableName, "DailyWeeklyOvertimeHours")


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' The logged text names this Sub, for example "modCheckTables: SettingsSp: <message>
            ' ", and the Sub then returns normally.
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' This Sub has the same Try, CreateTable and Catch layout as the others. It checks 34 columns
    ''' on SettingsSt, one call each, and the first exception ends the pass for this table only.
    ''' </summary>
    Public Sub SettingsSt()
        Try
            Dim tableName As String = "SettingsSt"
            CreateTable(tableName)

            ' OnlineCustID, AwardPoint and RedemptionPoint are all numeric columns, checked before
            ' any text or boolean column of this table.
            NumericField(tableName, "OnlineCustID")
            NumericField(tableName, "AwardPoint")
            NumericField(tableName, "RedemptionPoint")
            TextField(tableName, "FirstDayOfWeek", 50)
            ' Each counter column such as CurrentPayReceiptNumber is its own NumericField call, so
            ' every name in this list becomes a separate column.
            NumericField(tableName, "CurrentPayReceiptNumber")
            BooleanField(tableName, "PrintInvoices")
            BooleanField(tableName, "UpdateInventory")
            BooleanField(tableName, "AutoCreateSalesTickets")
            BooleanField(tableName, "RoundedCorners")
            BooleanField(tableName, "GradientBackground")
            ' CurrentSalesTicketNumber sits between two boolean columns. Reordering these lines
            ' changes only the order of the calls, because each call names its column explicitly.
            NumericField(tableName, "CurrentSalesTicketNumber")
            BooleanField(tableName, "PrintSalesTickets")
            BooleanField(tableName, "UseGiftCerts")
            NumericField(tableName, "CurrentPaymentReceiptNumber")
            ' PaymentReceiptFooter and ValidateLogin are memo columns, so neither is given a
            ' length.
            MemoField(tableName, "PaymentReceiptFooter")
            MemoField(tableName, "ValidateLogin")
            MemoField(tableName, "AdminPassword")
            ' AdminPasswordLastUpdated is a DateField checked right after the AdminPassword memo
            ' column.
            DateField(tableName, "AdminPasswordLastUpdated")
            BooleanField(tableName, "AutoCreateSalesTicket")
            ' OnlineCustomerPassword is text capped at 50, while AdminPassword above is a memo
            ' with no length.
            TextField(tableName, "OnlineCustomerPassword", 50)
            BooleanField(tableName, "UseEmployeeSchedule")
            NumericField(tableName, "CurrentGiftCertNumber")
            ' TimeOffColor is numeric, the same kind as CellColor in the appointment tables.
            NumericField(tableName, "TimeOffColor")
            BooleanField(tableName, "UseEmployeeServiceExclusions")
            BooleanField(tableName, "EnableLoyaltyPoints")
            ' The SMS columns are all TextField with length 50 or MemoField. The two report and
            ' reminder times below are text, not DateField.
            TextField(tableName, "SMSSuffix1", 50)
            TextField(tableName, "SMSCarrier1", 50)
            BooleanField(tableName, "EnableSMSDayCloseReports")
            ' SMSDayCloseReportTime is kept as text of length 50 rather than with DateField.
            TextField(tableName, "SMSDayCloseReportTime", 50)
            TextField(tableName, "Mgr1CellPhoneNumber", 50)
            BooleanField(tableName, "EnableSMAppointmentReminder")
            TextField(tableName, "SMSAppointmentReminderTime", 50)
            ' SMSAppointmentReminderMessage is a memo, so the reminder message has no length
            ' argument.
            MemoField(tableName, "SMSAppointmentReminderMessage")
            BooleanField(tableName, "AllowTanPkgUpgrades")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' A failure in any of the 34 calls is logged under the name "SettingsSt" and is not
            ' passed to the caller.
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Every column in this table is a memo field.
    ''' </summary>
    Public Sub Settings2St()
        ' All 17 calls in this Try are MemoField, so no column of Settings2St gets a length
        ' argument.
        Try
            Dim tableName As String = "Settings2St"
            CreateTable(tableName)
            ' Column names are passed exactly as written, and each call adds or checks one memo
            ' column of that name.
            MemoField(tableName, "D1")
            MemoField(tableName, "E2")
            MemoField(tableName, "GD1")
            MemoField(tableName, "LD")
            MemoField(tableName, "LD1")
            MemoField(tableName, "LD2")
            MemoField(tableName, "LD3")
            MemoField(tableName, "LD4")
            MemoField(tableName, "UC")
            MemoField(tableName, "XT")
            MemoField(tableName, "XT2")
            MemoField(tableName, "XT3")
            MemoField(tableName, "XT4")
            MemoField(tableName, "XT5")
            MemoField(tableName, "XT6")
            MemoField(tableName, "XT7")
            ' G5817 is the last memo column, so it is the first skipped when an earlier call
            ' throws.
            MemoField(tableName, "G5817")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' The log line for this table reads "modCheckTables: Settings2St: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try

    End Sub
    ''' <summary>
    ''' This column list is identical to SsTanAppointmentsMain's, in the same order and with the
    ''' same lengths. Changing only one of them makes the two tables differ.
    ''' </summary>
    Public Sub StTanAppointmentsMain()
        ' The Try layout matches SsTanAppointmentsMain, so a failure stops only this table's
        ' remaining column calls.
        Try
            ' Only this string sets the target table. The column calls below repeat the
            ' SsTanAppointmentsMain list, so keeping them in step means changing both Subs.
            Dim tableName As String = "StTanAppointmentsMain"
            CreateTable(tableName)

            DateField(tableName, "StartDate")
            DateField(tableName, "StartTime")
            NumericField(tableName, "CustomerID")
            TextField(tableName, "CustomerName", 100)
            TextField(tableName, "Phone", 50)
            ' BedName is 100 long here, and TanningBedsSt gives its BedName column 50.
            TextField(tableName, "BedName", 100)
            NumericField(tableName, "CellColor")
            NumericField(tableName, "Length")
            BooleanField(tableName, "CheckedOut")
            ' SalesTicketsMainID is numeric, with the same name and kind as the first column of
            ' SalesTicketsItemsSd.
            NumericField(tableName, "SalesTicketsMainID")
            BooleanField(tableName, "CustomerInService")
            BooleanField(tableName, "CustomerArrived")
            BooleanField(tableName, "Deleted")
            BooleanField(tableName, "NoShow")
            TextField(tableName, "ContactPhone", 50)
            TextField(tableName, "ApptType", 50)
            BooleanField(tableName, "SentReminderEmail")
            BooleanField(tableName, "Ticketed")
            BooleanField(tableName, "Scheduled")
            NumericField(tableName, "RecurringID")
            NumericField(tableName, "ServiceCategoryID")
            TextField(tableName, "RefID", 50)
            TextField(tableName, "Subject", 50)
            ' Details is a memo column, paired with Subject at 50, the same pairing JobsNotesSd
            ' uses.
            MemoField(tableName, "Details")
            NumericField(tableName, "TanServiceID")
            TextField(tableName, "TanServiceName", 50)
            TextField(tableName, "AlarmWindowText", 50)
            BooleanField(tableName, "AlarmIsArmed")
            BooleanField(tableName, "AlarmReminder")
            BooleanField(tableName, "AlarmAllowOpen")
            BooleanField(tableName, "AlarmAllowSnooze")
            BooleanField(tableName, "AlarmWasDismissed")
            BooleanField(tableName, "Uploaded")
            NumericField(tableName, "WaitingListID")
            ' ServiceType closes the list with length 20, as in SsTanAppointmentsMain.
            TextField(tableName, "ServiceType", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: StTanAppointmentsMain: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' The money columns Price, NormalPrice, SalePrice and Cost use CurrencyField. The counts
    ''' NumberOfTans and NumberOfMonths use NumericField.
    ''' </summary>
    Public Sub TanningPackagesSt()
        ' Same pattern: the table is created first, then 18 column calls run in order inside this
        ' Try.
        Try
            Dim tableName As String = "TanningPackagesSt"
            CreateTable(tableName)

            ' ItemCode is text of length 50, the same length as ItemCode in SalesTicketsItemsSd.
            TextField(tableName, "ItemCode", 50)
            TextField(tableName, "PackageName", 50)
            NumericField(tableName, "CategoryID")
            NumericField(tableName, "TanningServiceID")
            ' PackageType is text of length 20, which LiveTanningPackagesSt repeats.
            TextField(tableName, "PackageType", 20)
            MemoField(tableName, "Notes")
            NumericField(tableName, "NumberOfTans")
            NumericField(tableName, "NumberOfMonths")
            CurrencyField(tableName, "Price")
            CurrencyField(tableName, "NormalPrice")
            CurrencyField(tableName, "SalePrice")
            ' SaleStartDate and SaleEndDate are DateField columns checked right after SalePrice.
            DateField(tableName, "SaleStartDate")
            DateField(tableName, "SaleEndDate")
            ' Tax1 and Tax2 are boolean flags here, but they are currency amounts in
            ' SalesTicketsItemsSd.
            BooleanField(tableName, "Tax1")
            BooleanField(tableName, "Tax2")
            CurrencyField(tableName, "Cost")
            ' Duration is numeric, the same kind as Duration in LiveTanningPackagesSt.
            NumericField(tableName, "Duration")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' A failure while checking any package column is logged under "TanningPackagesSt" and
            ' then the Sub returns.
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' PackageType has the same length, 20, as in TanningPackagesSt. NumberOfMonths and Duration
    ''' are numeric in both tables.
    ''' </summary>
    Public Sub LiveTanningPackagesSt()
        ' Each of the 11 column calls runs in order after CreateTable. The first one that throws
        ' skips the rest for this table.
        Try
            Dim tableName As String = "LiveTanningPackagesSt"
            CreateTable(tableName)

            ' CustomerID and PackageID are both numeric columns.
            NumericField(tableName, "CustomerID")
            NumericField(tableName, "PackageID")
            TextField(tableName, "PackageType", 20)
            DateField(tableName, "DateAdded")
            ' MaxNumberOfTans and NumberOfTansUsed are separate numeric columns. This table has no
            ' column for the tans that remain.
            NumericField(tableName, "MaxNumberOfTans")
            NumericField(tableName, "NumberOfTansUsed")
            NumericField(tableName, "NumberOfMonths")
            ' DateStarted and DateExpires are both DateField. NumberOfMonths just above is
            ' numeric.
            DateField(tableName, "DateStarted")
            DateField(tableName, "DateExpires")
            ' This column is named TicketsMainID, unlike the SalesTicketsMainID name in the
            ' appointment and item tables.
            NumericField(tableName, "TicketsMainID")
            NumericField(tableName, "Duration")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: LiveTanningPackagesSt: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the bed table through the same CreateTable then column-call sequence, with one Catch
    ''' for all 10 columns.
    ''' </summary>
    Public Sub TanningBedsSt()
        Try
            Dim tableName As String = "TanningBedsSt"
            CreateTable(tableName)

            TextField(tableName, "BedName", 50)
            ' TotalLampHrs and CurrentLampHrs are separate numeric columns, with ElapsedTime and
            ' NumberOfSessions also numeric.
            NumericField(tableName, "TotalLampHrs")
            DateField(tableName, "InstallationDate")
            NumericField(tableName, "ElapsedTime")
            ' PurchasePrice uses CurrencyField, the same kind as Cost and Price in
            ' TanningPackagesSt.
            CurrencyField(tableName, "PurchasePrice")
            DateField(tableName, "PurchaseDate")
            NumericField(tableName, "NumberOfSessions")
            NumericField(tableName, "CurrentLampHrs")
            MemoField(tableName, "Notes")
            ' NotebookSortOrder is numeric and is the last column checked for this table.
            NumericField(tableName, "NotebookSortOrder")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: TanningBedsSt: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same columns, in the same order, as SdTimeTransactions. SrTimeTransactions has these plus
    ''' Project.
    ''' </summary>
    Public Sub SsTimeTransactions()
        ' The 9 column calls run in order, and any exception sends control to the Catch with the
        ' remaining calls skipped.
        Try
            Dim tableName As String = "SsTimeTransactions"
            CreateTable(tableName)

            DateField(tableName, "TransactionDate")
            NumericField(tableName, "EmployeeID")
            ' TimeIn and TimeOut are DateField, while Hours and Minutes below are kept as two
            ' separate numeric columns.
            DateField(tableName, "TimeIn")
            DateField(tableName, "TimeOut")
            NumericField(tableName, "Hours")
            NumericField(tableName, "Minutes")
            BooleanField(tableName, "AdminModified")
            ' Notes and EmployeeNotes are two separate memo columns.
            MemoField(tableName, "Notes")
            MemoField(tableName, "EmployeeNotes")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SsTimeTransactions: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' This Sub checks the same time columns as SsTimeTransactions plus Project, in a CreateTable
    ''' then column-call order.
    ''' </summary>
    Public Sub SrTimeTransactions()
        Try
            Dim tableName As String = "SrTimeTransactions"
            CreateTable(tableName)

            DateField(tableName, "TransactionDate")
            NumericField(tableName, "EmployeeID")
            ' Project, 250 long, is the only column that sets this table apart from
            ' SsTimeTransactions and SdTimeTransactions.
            TextField(tableName, "Project", 250)
            ' TimeIn follows Project here, so the column calls are not in the same order as in
            ' SsTimeTransactions, though the columns after Project match.
            DateField(tableName, "TimeIn")
            DateField(tableName, "TimeOut")
            NumericField(tableName, "Hours")
            NumericField(tableName, "Minutes")
            BooleanField(tableName, "AdminModified")
            MemoField(tableName, "Notes")
            MemoField(tableName, "EmployeeNotes")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SrTimeTransactions: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' This list matches the tan appointment tables up to Details, except that EmployeeName takes
    ''' BedName's place. After Details it has JobID and five service slots instead of the
    ''' TanServiceID and TanServiceName pair. It ends with ServiceDescription and Dispatched instead
    ''' of ServiceType.
    ''' </summary>
    Public Sub SdAppointmentsMain()
        ' All column calls run in order after CreateTable, and the first exception skips every
        ' later column of this table.
        Try
            Dim tableName As String = "SdAppointmentsMain"
            CreateTable(tableName)

            DateField(tableName, "StartDate")
            DateField(tableName, "StartTime")
            NumericField(tableName, "CustomerID")
            TextField(tableName, "CustomerName", 100)
            TextField(tableName, "Phone", 50)
            ' EmployeeName is text of length 100 and takes the place BedName has in the tan
            ' appointment tables.
            TextField(tableName, "EmployeeName", 100)
            NumericField(tableName, "CellColor")
            NumericField(tableName, "Length")
            BooleanField(tableName, "CheckedOut")
            NumericField(tableName, "SalesTicketsMainID")
            BooleanField(tableName, "CustomerInService")
            BooleanField(tableName, "CustomerArrived")
            BooleanField(tableName, "Deleted")
            BooleanField(tableName, "NoShow")
            TextField(tableName, "ContactPhone", 50)
            TextField(tableName, "ApptType", 50)
            BooleanField(tableName, "SentReminderEmail")
            BooleanField(tableName, "Ticketed")
            BooleanField(tableName, "Scheduled")
            NumericField(tableName, "RecurringID")
            NumericField(tableName, "ServiceCategoryID")
            TextField(tableName, "RefID", 50)
            TextField(tableName, "Subject", 50)
            MemoField(tableName, "Details")
            NumericField(tableName, "JobID")
            ' Service slots 1 to 4 pair a numeric ID with a TextField name of length 50.
            NumericField(tableName, "Service1ID")
            TextField(tableName, "Service1Name", 50)
            NumericField(tableName, "Service2ID")
            TextField(tableName, "Service2Name", 50)
            NumericField(tableName, "Service3ID")
            TextField(tableName, "Service3Name", 50)
            NumericField(tableName, "Service4ID")
            TextField(tableName, "Service4Name", 50)
            NumericField(tableName, "Service5ID")
            ' Slot 5's name uses MemoField, so unlike Service1Name to Service4Name it gets no
            ' length.
            MemoField(tableName, "Service5Name")
            TextField(tableName, "AlarmWindowText", 50)
            BooleanField(tableName, "AlarmIsArmed")
            BooleanField(tableName, "AlarmReminder")
            BooleanField(tableName, "AlarmAllowOpen")
            BooleanField(tableName, "AlarmAllowSnooze")
            BooleanField(tableName, "AlarmWasDismissed")
            BooleanField(tableName, "Uploaded")
            NumericField(tableName, "WaitingListID")
            ' ServiceDescription is a memo column checked after WaitingListID.
            MemoField(tableName, "ServiceDescription")
            NumericField(tableName, "JobID")
            ' Dispatched is the last column checked for this table.
            BooleanField(tableName, "Dispatched")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SdAppointmentsMain: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' The 11 job columns are checked one call at a time after CreateTable, inside a single Try.
    ''' </summary>
    Public Sub JobsMainSd()
        Try
            Dim tableName As String = "JobsMainSd"
            CreateTable(tableName)

            DateField(tableName, "StartDate")
            DateField(tableName, "CompletionDate")
            NumericField(tableName, "CustomerID")
            ' JobTitle is text of length 50 here.
            TextField(tableName, "JobTitle", 50)
            ' The address columns use lengths 75 for Street, 50 each for City and State, and 20
            ' for PostalCode.
            TextField(tableName, "Street", 75)
            TextField(tableName, "City", 50)
            TextField(tableName, "State", 50)
            TextField(tableName, "PostalCode", 20)
            ' ContactPhone is 20 long here, while the appointment tables give ContactPhone 50.
            TextField(tableName, "ContactPhone", 20)
            MemoField(tableName, "Notes")
            ' Completed is a boolean kept beside the CompletionDate DateField.
            BooleanField(tableName, "Completed")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: JobsMainSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the 7 photo columns in order after CreateTable.
    ''' </summary>
    Public Sub JobsPhotosSd()
        Try
            Dim tableName As String = "JobsPhotosSd"
            CreateTable(tableName)

            TextField(tableName, "Title", 100)
            ' JobID and CustomerID are both numeric here, so one photo row carries both IDs.
            NumericField(tableName, "JobID")
            NumericField(tableName, "CustomerID")
            ' ImageName is a memo column, so no length is passed for it.
            MemoField(tableName, "ImageName")
            DateField(tableName, "DateTaken")
            MemoField(tableName, "Notes")
            ' PrimaryPhoto is a boolean column and is the last one checked.
            BooleanField(tableName, "PrimaryPhoto")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: JobsPhotosSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' This column list and its order match SsTimeTransactions exactly. Only the table name string
    ''' differs.
    ''' </summary>
    Public Sub SdTimeTransactions()
        Try
            Dim tableName As String = "SdTimeTransactions"
            CreateTable(tableName)

            DateField(tableName, "TransactionDate")
            NumericField(tableName, "EmployeeID")
            DateField(tableName, "TimeIn")
            DateField(tableName, "TimeOut")
            NumericField(tableName, "Hours")
            NumericField(tableName, "Minutes")
            BooleanField(tableName, "AdminModified")
            MemoField(tableName, "Notes")
            MemoField(tableName, "EmployeeNotes")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SdTimeTransactions: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Ensures the vehicle table. Year, Make and Model together take 10 + 20 + 20 = 50, and
    ''' YearMakeModel is 70.
    ''' </summary>
    Public Sub VehiclesMainSd()
        Try
            Dim tableName As String = "VehiclesMainSd"
            CreateTable(tableName)

            ' VIN is text of length 100, the longest text column in this table.
            TextField(tableName, "VIN", 100)
            TextField(tableName, "Year", 10)
            TextField(tableName, "Make", 20)
            TextField(tableName, "Model", 20)
            ' YearMakeModel is its own text column of length 70, checked separately from Year,
            ' Make and Model.
            TextField(tableName, "YearMakeModel", 70)
            ' LicensePlate and InsurancePolicyNumber further down both use length 20.
            TextField(tableName, "LicensePlate", 20)
            DateField(tableName, "PurchaseDate")
            ' PurchaseCost is currency, the same kind as PurchasePrice in TanningBedsSt.
            CurrencyField(tableName, "PurchaseCost")
            ' This column uses NumericDecimalField rather than NumericField. Odometer in FuelLogSd
            ' uses the same field kind.
            NumericDecimalField(tableName, "OdometerAtPurchase")
            TextField(tableName, "Vendor", 50)
            MemoField(tableName, "Notes")
            DateField(tableName, "InsuranceExpiration")
            TextField(tableName, "InsuranceCompany", 50)
            TextField(tableName, "InsurancePolicyNumber", 20)
            ' InsuranceNotes is a memo column separate from Notes above.
            MemoField(tableName, "InsuranceNotes")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: VehiclesMainSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    Public Sub FuelLogSd()
        Try
            Dim tableName As String = "FuelLogSd"
            CreateTable(tableName)

            ' VehicleID and JobID are numeric columns on each fuel log row.
            NumericField(tableName, "VehicleID")
            NumericField(tableName, "JobID")
            ' JobTitle is 75 long here but 50 in JobsMainSd.
            TextField(tableName, "JobTitle", 75)
            DateField(tableName, "LogDate")
            ' Qty is checked with NumericField, while Odometer below uses NumericDecimalField.
            NumericField(tableName, "Qty")
            NumericDecimalField(tableName, "Odometer")
            MemoField(tableName, "Notes")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: FuelLogSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Only 4 columns are checked here, so an exception can skip at most the 3 that follow the
    ''' failing call.
    ''' </summary>
    Public Sub JobsNotesSd()
        Try
            Dim tableName As String = "JobsNotesSd"
            CreateTable(tableName)

            ' DateEntered is a DateField, and JobID is numeric, the same kind as JobID in
            ' FuelLogSd and JobsPhotosSd.
            DateField(tableName, "DateEntered")
            NumericField(tableName, "JobID")
            TextField(tableName, "Subject", 50)
            MemoField(tableName, "Details")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: JobsNotesSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    Public Sub SalesTicketsItemsSd()
        Try
            Dim tableName As String = "SalesTicketsItemsSd"
            CreateTable(tableName)

            NumericField(tableName, "SalesTicketsMainID")
            ' ItemCode, ItemName and ItemType are all text of length 50.
            TextField(tableName, "ItemCode", 50)
            TextField(tableName, "ItemName", 50)
            TextField(tableName, "ItemType", 50)
            ' SinglePrice and TotalPrice are both currency, while Qty further down is numeric.
            CurrencyField(tableName, "SinglePrice")
            CurrencyField(tableName, "TotalPrice")
            MemoField(tableName, "Comments")
            ' Tax1 and Tax2 are currency amounts on each item row, matching the currency TotalTax1
            ' and TotalTax2 in SalesTicketsMainSd.
            CurrencyField(tableName, "Tax1")
            CurrencyField(tableName, "Tax2")
            NumericField(tableName, "Qty")
            ' Cost is currency, the same kind as Cost in TanningPackagesSt.
            CurrencyField(tableName, "Cost")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SalesTicketsItemsSd: <message> ".
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

    Public Sub SalesTicketsMainSd()
        Try
            Dim tableName As String = "SalesTicketsMainSd"
            CreateTable(tableName)

            ' CreationDateTime and ClosedDateTime are DateField, and Closed is the boolean checked
            ' between them.
            DateField(tableName, "CreationDateTime")
            NumericField(tableName, "CustomerID")
            ' CustomerName is 50 long here, shorter than the 100 used by the appointment tables.
            TextField(tableName, "CustomerName", 50)
            TextField(tableName, "CustomerLastName", 50)
            ' TotalParts, TotalServices and TotalCost are currency columns, checked before the
            ' employee IDs.
            CurrencyField(tableName, "TotalParts")
            CurrencyField(tableName, "TotalServices")
            CurrencyField(tableName, "TotalCost")
            ' Employee1ID and Employee2ID are two separate numeric columns.
            NumericField(tableName, "Employee1ID")
            NumericField(tableName, "Employee2ID")
            TextField(tableName, "OrderType", 50)
            BooleanField(tableName, "Closed")
            DateField(tableName, "ClosedDateTime")
            ' TotalTax1 and TotalTax2 are currency, as are Tax1 and Tax2 in SalesTicketsItemsSd.
            CurrencyField(tableName, "TotalTax1")
            CurrencyField(tableName, "TotalTax2")
            ' TotalTotal is also currency and is checked after the two tax totals.
            CurrencyField(tableName, "TotalTotal")
            NumericField(tableName, "OrderNumber")
            BooleanField(tableName, "Removed")
            ' AppID is text of length 20.
            TextField(tableName, "AppID", 20)
            BooleanField(tableName, "VoidOrder")
            ' This boolean is the last column checked, so any earlier failure leaves it unchecked
            ' in this pass.
            BooleanField(tableName, "QuickBooksSynchronized")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' Logged as "modCheckTables: SalesTicketsMainSd: <message> ". The Sub then returns
            ' without rethrowing.
            LogError("modCheckTables: " + strPublicProcedureName + ": " & ex.Message & " ")
        End Try
    End Sub

End Module
