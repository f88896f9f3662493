' Defines one schema-building procedure per table. Each one has the same shape. It stores the
' table name in a local, passes that name to CreateTable, and then calls a typed helper once per
' column with the same name: TextField, NumericField, DateField, CurrencyField, BooleanField or
' MemoField. The calls inside a procedure run top to bottom, so CreateTable is reached before any
' column helper for that table. No procedure here calls another. Each procedure catches its own
' exceptions, reports them through LogError and leaves its name in the shared
' strPublicProcedureName variable.
Partial Module modCheckTables
    ''' <summary>
    ''' Requests nine columns for UnitNumbersMainHo: five through TextField and four through
    ''' NumericField. UnitTypeID is requested as numeric here and again under the same name in
    ''' ReservationsMainHo, so both tables expose a numeric column of that name.
    ''' </summary>
    Public Sub UnitNumbersMainHo()
        ' If any helper call throws, control jumps straight to the Catch and none of the later
        ' columns in the list are requested. The Sub then returns normally, so the caller gets no
        ' signal beyond the log entry.
        Try
            Dim tableName As String = "UnitNumbersMainHo"

            ' CreateTable is the first call in every procedure in this file, so the column helpers
            ' below it only ever see a table name that CreateTable has already been given.
            CreateTable(tableName)

            ' TextField takes a third numeric argument for each column. In this Sub it is 20 for
            ' every text column except Description, which gets 50.
            TextField(tableName, "UnitNumber", 20)
            NumericField(tableName, "UnitTypeID")
            TextField(tableName, "Description", 50)
            TextField(tableName, "PhoneExtension", 20)
            TextField(tableName, "DataExtension", 20)
            TextField(tableName, "ConnectingUnitNumber", 20)
            NumericField(tableName, "SheetChangeDays")
            NumericField(tableName, "StayoverCleaningMinutes")
            NumericField(tableName, "CheckoutCleaningMinutes")
        Catch ex As Exception
            ' GetCurrentMethod().Name returns the enclosing procedure's own name, here
            ' "UnitNumbersMainHo". strPublicProcedureName is not declared locally, so that value
            ' stays in it after the Sub returns and can be overwritten by the next procedure that
            ' fails.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' For example, a failure here logs "modCheckTables: UnitNumbersMainHo: " followed by
            ' the exception message and one trailing space. Each procedure in the file builds its
            ' message the same way, differing only in the name.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests 23 columns for ReservationsMainHo, in this order: two DateField columns, six
    ''' NumericField columns, then fifteen TextField columns. Discount goes through NumericField
    ''' rather than CurrencyField.
    ''' </summary>
    Public Sub ReservationsMainHo()
        Try
            Dim tableName As String = "ReservationsMainHo"

            CreateTable(tableName)

            ' Check-in and check-out are two separate DateField columns. Nothing in this Sub
            ' relates one to the other.
            DateField(tableName, "CheckInDate")
            DateField(tableName, "CheckOutDate")
            NumericField(tableName, "Units")
            NumericField(tableName, "Adults")
            NumericField(tableName, "Children")
            NumericField(tableName, "UnitTypeID")
            NumericField(tableName, "RateID")
            NumericField(tableName, "Discount")
            ' From Title onward every column is text, with third arguments from 10 up to 75.
            ' Street gets 75, the largest in this Sub.
            TextField(tableName, "Title", 10)
            TextField(tableName, "FirstName", 50)
            TextField(tableName, "LastName", 50)
            TextField(tableName, "Street", 75)
            TextField(tableName, "City", 50)
            TextField(tableName, "State", 50)
            TextField(tableName, "PostalCode", 20)
            TextField(tableName, "Phone1", 20)
            TextField(tableName, "Phone2", 20)
            TextField(tableName, "Email", 50)
            TextField(tableName, "HoldTypeID", 50)
            TextField(tableName, "CCNumber", 50)
            TextField(tableName, "CCExpireDate", 10)
            TextField(tableName, "CCNameOnCard", 50)
            TextField(tableName, "CCCVC", 10)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests 17 columns for DayCloseSs: nine CurrencyField, six DateField, one TextField and one
    ''' BooleanField. Of the two Booleans-or-flags in this Sub, SMSDayCloseSentToday is the only
    ''' BooleanField.
    ''' </summary>
    Public Sub DayCloseSs()
        Try
            Dim tableName As String = "DayCloseSs"

            CreateTable(tableName)

            CurrencyField(tableName, "OpeningCash")
            ' The opening side has separate date, time and combined date-time columns, all through
            ' DateField. The closing side has ClosingCashDateTime requested here, ahead of its
            ' ClosingCashDate and ClosingCashTime columns further down.
            DateField(tableName, "OpeningCashDate")
            DateField(tableName, "OpeningCashTime")
            DateField(tableName, "OpeningCashDateTime")
            DateField(tableName, "ClosingCashDateTime")
            TextField(tableName, "OpeningCashUser", 75)
            CurrencyField(tableName, "ClosingCash")
            DateField(tableName, "ClosingCashDate")
            DateField(tableName, "ClosingCashTime")
            ' The sales breakdown and Variance are all currency columns. Nothing in this Sub
            ' computes any of them from the others.
            CurrencyField(tableName, "CashSales")
            CurrencyField(tableName, "CreditCardSales")
            CurrencyField(tableName, "CheckSales")
            CurrencyField(tableName, "ProductSales")
            CurrencyField(tableName, "ServiceSales")
            CurrencyField(tableName, "ServicePackageSales")
            CurrencyField(tableName, "Variance")
            BooleanField(tableName, "SMSDayCloseSentToday")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests five columns for TipsMainSs. It is the only procedure in this file that follows up
    ''' a column request with ChangeNumericScale.
    ''' </summary>
    Public Sub TipsMainSs()
        Try
            Dim tableName As String = "TipsMainSs"

            CreateTable(tableName)

            DateField(tableName, "DatePurchased")
            NumericField(tableName, "TicketsMainID")
            NumericField(tableName, "EmployeeID")
            NumericField(tableName, "CustomerID")
            NumericField(tableName, "Amount")
            ' ChangeNumericScale names Amount, which the line just above requests through
            ' NumericField. Keep the two lines together and in this order so the follow-up call
            ' targets a column that has already been requested.
            ChangeNumericScale(tableName, "Amount")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests eleven columns for JobPacksMainSa: a code and name pair, a numeric CategoryID, a
    ''' text SubCategory, a MemoField Notes column, a numeric LaborHours and five currency columns
    ''' covering price, the two taxable amounts and the labor and parts costs.
    ''' </summary>
    Public Sub JobPacksMainSa()
        Try
            Dim tableName As String = "JobPacksMainSa"

            CreateTable(tableName)

            TextField(tableName, "JobPackCode", 50)
            TextField(tableName, "JobPackName", 50)
            NumericField(tableName, "CategoryID")
            TextField(tableName, "SubCategory", 50)
            MemoField(tableName, "Notes")
            NumericField(tableName, "LaborHours")
            CurrencyField(tableName, "Price")
            CurrencyField(tableName, "Tax1TaxableAmount")
            CurrencyField(tableName, "Tax2TaxableAmount")
            CurrencyField(tableName, "CostOfLabor")
            CurrencyField(tableName, "CostOfParts")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests four columns for JobPacksContentsSa. ItemType and ItemID are requested side by
    ''' side, one as text and one as numeric.
    ''' </summary>
    Public Sub JobPacksContentsSa()
        Try
            Dim tableName As String = "JobPacksContentsSa"

            CreateTable(tableName)

            TextField(tableName, "JobPackMainID", 50)
            TextField(tableName, "ItemType", 50)
            NumericField(tableName, "ItemID")
            NumericField(tableName, "Quantity")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests five columns for EmployeePersonnelNotes, the only table name here without a
    ''' two-letter suffix. Subject gets a third argument of 250, and the longer text goes into the
    ''' MemoField Details column.
    ''' </summary>
    Public Sub EmployeePersonnelNotes()
        Try
            Dim tableName As String = "EmployeePersonnelNotes"

            CreateTable(tableName)

            NumericField(tableName, "EmployeeID")
            TextField(tableName, "NoteType", 50)
            DateField(tableName, "NoteDate")
            TextField(tableName, "Subject", 250)
            MemoField(tableName, "Details")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests fifteen text columns for PostCardsSa, all with a third argument of 50. The ten
    ''' MarketingTextLine columns are written out one call each rather than in a loop, so adding a
    ''' line means adding another TextField call here.
    ''' </summary>
    Public Sub PostCardsSa()
        Try
            Dim tableName As String = "PostCardsSa"

            CreateTable(tableName)

            TextField(tableName, "PostCardName", 50)
            TextField(tableName, "Heading", 50)
            TextField(tableName, "SubHeading", 50)
            TextField(tableName, "DateRange", 50)
            TextField(tableName, "MarketingTextLine1", 50)
            TextField(tableName, "MarketingTextLine2", 50)
            TextField(tableName, "MarketingTextLine3", 50)
            TextField(tableName, "MarketingTextLine4", 50)
            TextField(tableName, "MarketingTextLine5", 50)
            TextField(tableName, "MarketingTextLine6", 50)
            TextField(tableName, "MarketingTextLine7", 50)
            TextField(tableName, "MarketingTextLine8", 50)
            TextField(tableName, "MarketingTextLine9", 50)
            TextField(tableName, "MarketingTextLine10", 50)
            TextField(tableName, "Footer", 50)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests the same three-column layout as TanningBedsSs further down: a text name with
    ''' argument 50, a MemoField Notes and a numeric NotebookSortOrder. Only the table name and the
    ''' name column differ.
    ''' </summary>
    Public Sub BaysMainSa()
        Try
            Dim tableName As String = "BaysMainSa"

            CreateTable(tableName)

            TextField(tableName, "BayName", 50)
            MemoField(tableName, "Notes")
            NumericField(tableName, "NotebookSortOrder")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests nine columns for AuthorizationsSa. It holds two numeric references (OrderID and
    ''' OrdersItemsID), a 250-argument service description, a currency amount, the approval text
    ''' fields, an EmployeeID, a DateApproved date and memo Notes.
    ''' </summary>
    Public Sub AuthorizationsSa()
        Try
            Dim tableName As String = "AuthorizationsSa"

            CreateTable(tableName)

            NumericField(tableName, "OrderID")
            NumericField(tableName, "OrdersItemsID")
            TextField(tableName, "AuthorizedServiceDescription", 250)
            CurrencyField(tableName, "AuthorizedAmount")
            TextField(tableName, "ApprovedBy", 50)
            TextField(tableName, "ApprovalMethod", 50)
            NumericField(tableName, "EmployeeID")
            DateField(tableName, "DateApproved")
            MemoField(tableName, "Notes")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests nine columns for VehicleMaintenanceSa. Time intervals pair a numeric MonthsInterval
    ''' with LastDate and NextDate dates, while distance intervals pair MileageInterval with numeric
    ''' LastMileage and NextMileage. The names ServiceID, MonthsInterval, MileageInterval and
    ''' MaintType match SettingsVehicleMaintSchedSa, and each of those columns is requested with the
    ''' same helper in both procedures.
    ''' </summary>
    Public Sub VehicleMaintenanceSa()
        Try
            Dim tableName As String = "VehicleMaintenanceSa"

            CreateTable(tableName)

            NumericField(tableName, "ServiceID")
            NumericField(tableName, "MonthsInterval")
            DateField(tableName, "LastDate")
            DateField(tableName, "NextDate")
            NumericField(tableName, "MileageInterval")
            NumericField(tableName, "LastMileage")
            NumericField(tableName, "NextMileage")
            NumericField(tableName, "VehicleID")
            TextField(tableName, "MaintType", 50)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests five columns for SettingsVehicleMaintSchedSa. MaintType is text with argument 50
    ''' here, as in VehicleMaintenanceSa.
    ''' </summary>
    Public Sub SettingsVehicleMaintSchedSa()
        Try
            Dim tableName As String = "SettingsVehicleMaintSchedSa"

            CreateTable(tableName)

            NumericField(tableName, "ServiceID")
            TextField(tableName, "ServiceName", 50)
            NumericField(tableName, "MonthsInterval")
            NumericField(tableName, "MileageInterval")
            TextField(tableName, "MaintType", 50)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' VehicleMakesModelsSa and VehicleMakesModelsSr request identical Make and Model columns and
    ''' differ only in table name. A change to one Sub is not carried to the other.
    ''' </summary>
    Public Sub VehicleMakesModelsSa()
        Try
            Dim tableName As String = "VehicleMakesModelsSa"

            CreateTable(tableName)

            TextField(tableName, "Make", 50)
            TextField(tableName, "Model", 50)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Public Sub VehicleMakesModelsSr()
        Try
            Dim tableName As String = "VehicleMakesModelsSr"

            CreateTable(tableName)

            TextField(tableName, "Make", 50)
            TextField(tableName, "Model", 50)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests 21 columns for SalesTicketsMainSa. Six of them are currency totals, from
    ''' TotalProducts through TotalTotal, and four are BooleanField flags: Closed, Removed,
    ''' VoidOrder and the synchronization flag. Nothing here derives one total from another.
    ''' </summary>
    Public Sub SalesTicketsMainSa()
        Try
            Dim tableName As String = "SalesTicketsMainSa"

            CreateTable(tableName)

            DateField(tableName, "CreationDateTime")
            NumericField(tableName, "CustomerID")
            TextField(tableName, "CustomerName", 50)
            TextField(tableName, "CustomerLastName", 50)
            CurrencyField(tableName, "TotalProducts")
            CurrencyField(tableName, "TotalServices")
            CurrencyField(tableName, "TotalCost")
            NumericField(tableName, "Employee1ID")
            NumericField(tableName, "Employee2ID")
            TextField(tableName, "OrderType", 50)
            ' Closed is a BooleanField, and the time of closing is kept separately in the
            ' ClosedDateTime date column just below it.
            BooleanField(tableName, "Closed")
            DateField(tableName, "ClosedDateTime")
            CurrencyField(tableName, "TotalTax1")
            CurrencyField(tableName, "TotalTax2")
            CurrencyField(tableName, "TotalTotal")
            NumericField(tableName, "OrderNumber")
            NumericField(tableName, "LoyaltyPointsRedeemed")
            BooleanField(tableName, "Removed")
            TextField(tableName, "AppID", 20)
            BooleanField(tableName, "VoidOrder")
            BooleanField(tableName, "QuickBooksSynchronized")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests eleven columns for SalesTicketsItemsSa. SalesTicketsMainID is numeric, matching the
    ''' numeric SalesTicketsMainID column in SaAppointmentsMain. Tax1 and Tax2 here are currency
    ''' columns.
    ''' </summary>
    Public Sub SalesTicketsItemsSa()
        Try
            Dim tableName As String = "SalesTicketsItemsSa"

            CreateTable(tableName)

            NumericField(tableName, "SalesTicketsMainID")
            TextField(tableName, "ItemCode", 50)
            TextField(tableName, "ItemName", 50)
            TextField(tableName, "ItemType", 50)
            CurrencyField(tableName, "SinglePrice")
            CurrencyField(tableName, "TotalPrice")
            MemoField(tableName, "Comments")
            CurrencyField(tableName, "Tax1")
            CurrencyField(tableName, "Tax2")
            NumericField(tableName, "Qty")
            CurrencyField(tableName, "Cost")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests 43 columns for SaAppointmentsMain, the longest list in this file. StartDate and
    ''' StartTime are both DateField columns. Length and CellColor are plain numeric columns.
    ''' </summary>
    Public Sub SaAppointmentsMain()
        Try
            Dim tableName As String = "SaAppointmentsMain"

            CreateTable(tableName)

            DateField(tableName, "StartDate")
            DateField(tableName, "StartTime")
            NumericField(tableName, "CustomerID")
            TextField(tableName, "CustomerName", 100)
            TextField(tableName, "Phone", 50)
            TextField(tableName, "EmployeeName", 100)
            ' CellColor is requested through NumericField, so whatever is stored in it is held as
            ' a number rather than as text.
            NumericField(tableName, "CellColor")
            NumericField(tableName, "Length")
            ' From here on, appointment states are each separate BooleanField flags: CheckedOut,
            ' CustomerInService, CustomerArrived, Deleted, NoShow, Ticketed and Scheduled. No
            ' single status column holds them together.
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
            ' Services are stored as five fixed slots, each a numeric ID followed by a 50-argument
            ' name. A sixth slot would need two more calls in this same pattern.
            NumericField(tableName, "Service1ID")
            TextField(tableName, "Service1Name", 50)
            NumericField(tableName, "Service2ID")
            TextField(tableName, "Service2Name", 50)
            NumericField(tableName, "Service3ID")
            TextField(tableName, "Service3Name", 50)
            NumericField(tableName, "Service4ID")
            TextField(tableName, "Service4Name", 50)
            NumericField(tableName, "Service5ID")
            TextField(tableName, "Service5Name", 50)
            ' The alarm group is one text column followed by five BooleanField flags. Their order
            ' here is only the order in which the columns are requested.
            TextField(tableName, "AlarmWindowText", 50)
            BooleanField(tableName, "AlarmIsArmed")
            BooleanField(tableName, "AlarmReminder")
            BooleanField(tableName, "AlarmAllowOpen")
            BooleanField(tableName, "AlarmAllowSnooze")
            BooleanField(tableName, "AlarmWasDismissed")
            BooleanField(tableName, "Uploaded")
            NumericField(tableName, "WaitingListID")
            MemoField(tableName, "ServiceDescription")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests ten columns for SsRemindersMain. StartTime goes through TextField with argument 20
    ''' here, whereas SaAppointmentsMain requests its StartTime through DateField. Code that reads
    ''' both tables sees two different kinds of column under the same name.
    ''' </summary>
    Public Sub SsRemindersMain()
        Try
            Dim tableName As String = "SsRemindersMain"

            CreateTable(tableName)

            TextField(tableName, "ReminderName", 250)
            DateField(tableName, "StartDate")
            TextField(tableName, "StartTime", 20)
            BooleanField(tableName, "CustomerReminder")
            BooleanField(tableName, "Completed")
            NumericField(tableName, "EmployeeID")
            NumericField(tableName, "CustomerID")
            ' CustomerEmployeeID is requested alongside separate EmployeeID and CustomerID
            ' columns, all three as numeric.
            NumericField(tableName, "CustomerEmployeeID")
            MemoField(tableName, "ReminderNotes")
            TextField(tableName, "ReminderType", 20)
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests four columns for SsRemindersItems, repeating the StartDate date and text StartTime
    ''' layout of SsRemindersMain. RemindersMainID is its only numeric column.
    ''' </summary>
    Public Sub SsRemindersItems()
        Try
            Dim tableName As String = "SsRemindersItems"

            CreateTable(tableName)

            NumericField(tableName, "RemindersMainID")
            DateField(tableName, "StartDate")
            TextField(tableName, "StartTime", 20)
            BooleanField(tableName, "Dismiss")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Has the same layout as BaysMainSa: a 50-argument name, memo Notes and a numeric
    ''' NotebookSortOrder.
    ''' </summary>
    Public Sub TanningBedsSs()
        Try
            Dim tableName As String = "TanningBedsSs"

            CreateTable(tableName)

            TextField(tableName, "BedName", 50)
            MemoField(tableName, "Notes")
            NumericField(tableName, "NotebookSortOrder")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests seventeen columns for TanningPackagesSs. Unlike SalesTicketsItemsSa, its Tax1 and
    ''' Tax2 are BooleanField columns, so the same names mean a flag here and an amount there.
    ''' </summary>
    Public Sub TanningPackagesSs()
        Try
            Dim tableName As String = "TanningPackagesSs"

            CreateTable(tableName)

            TextField(tableName, "ItemCode", 50)
            TextField(tableName, "PackageName", 50)
            NumericField(tableName, "CategoryID")
            NumericField(tableName, "TanningServiceID")
            TextField(tableName, "PackageType", 20)
            MemoField(tableName, "Notes")
            NumericField(tableName, "NumberOfTans")
            NumericField(tableName, "NumberOfMonths")
            ' There are three currency price columns, plus SaleStartDate and SaleEndDate dates.
            ' Nothing in this Sub picks which price applies.
            CurrencyField(tableName, "Price")
            CurrencyField(tableName, "NormalPrice")
            CurrencyField(tableName, "SalePrice")
            DateField(tableName, "SaleStartDate")
            DateField(tableName, "SaleEndDate")
            BooleanField(tableName, "Tax1")
            BooleanField(tableName, "Tax2")
            CurrencyField(tableName, "Cost")
            NumericField(tableName, "Duration")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests eleven columns for LiveTanningPackagesSs. It reuses PackageType as text with
    ''' argument 20, along with numeric NumberOfMonths and Duration, requested with the same helpers
    ''' as in TanningPackagesSs.
    ''' </summary>
    Public Sub LiveTanningPackagesSs()
        Try
            Dim tableName As String = "LiveTanningPackagesSs"

            CreateTable(tableName)

            NumericField(tableName, "CustomerID")
            NumericField(tableName, "PackageID")
            TextField(tableName, "PackageType", 20)
            DateField(tableName, "DateAdded")
            ' MaxNumberOfTans and NumberOfTansUsed are independent numeric columns. Nothing in
            ' this Sub limits one by the other.
            NumericField(tableName, "MaxNumberOfTans")
            NumericField(tableName, "NumberOfTansUsed")
            NumericField(tableName, "NumberOfMonths")
            DateField(tableName, "DateStarted")
            DateField(tableName, "DateExpires")
            NumericField(tableName, "TicketsMainID")
            NumericField(tableName, "Duration")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
