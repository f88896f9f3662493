' Builds the database schema one table at a time, with one public routine per table. Each routine
' stores the table name in a local string and passes it to CreateTable. It then passes the same
' string to a run of typed field helpers: text with a width, numeric, decimal, currency, date,
' boolean and memo. The name string is the only link between these calls, so every helper call in
' a routine has to repeat exactly the value CreateTable received. No routine returns a value or
' rethrows. Any exception skips that routine's remaining field calls, sets the shared
' strPublicProcedureName and passes one line of text to LogError, so a caller cannot tell from the
' call itself that a table came out partial.
Partial Module modCheckTables

#Region "Create Tables"

    ''' <summary>
    ''' Lays out the line-item table for estimates and invoices. It carries the same OrderID and
    ''' EstimatesInvoicesID numeric column names that EstimatesInvoicesMainSd adds, plus item text,
    ''' quantity, hours, prices and two tax amounts.
    ''' </summary>
    Public Sub EstimatesInvoicesItemsSd()

        ' The single Try covers creation and every column. If, for example, the ItemType call
        ' throws, the calls for ItemCode through Comments never run, and only the log shows that
        ' the table stopped short.
        Try

            Dim strTableName As String = "EstimatesInvoicesItemsSd"

            ' In every routine here CreateTable is called once and before any field helper, always
            ' with the same local name. Keep new columns below this call and inside the Try.
            CreateTable(strTableName)
            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            ' SinglePrice and TotalPrice are both stored as currency columns. Nothing in this
            ' routine derives one from the other or from Qty.
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")

        Catch ex As Exception
            ' GetCurrentMethod().Name returns the name of the enclosing Sub, here
            ' "EstimatesInvoicesItemsSd". That name is written into the shared
            ' strPublicProcedureName, which replaces whatever an earlier routine left there.
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            ' Produces text such as "modCheckTables: EstimatesInvoicesItemsSd: " followed by the
            ' exception message and a trailing space. The module prefix is a literal, so renaming
            ' the module does not change the logged text.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the header table for a printed estimate or invoice. It holds business and customer
    ''' contact text, the running totals, tax labels, footer and notes, with the numeric ID columns
    ''' that the items table shares.
    ''' </summary>
    Public Sub EstimatesInvoicesMainSd()

        Try

            Dim strTableName As String = "EstimatesInvoicesMainSd"

            CreateTable(strTableName)
            NumericField(strTableName, "OrderID")
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
            ' Text widths are chosen per column rather than per group. The business
            ' city/state/postal text gets 100 characters, while the customer version a few columns
            ' later gets 255.
            TextField(strTableName, "BusinessCityStatePostalCode", 100)
            TextField(strTableName, "BusinessPhoneFax", 50)
            TextField(strTableName, "BusinessEmailAddress", 50)
            TextField(strTableName, "BusinessWebsite", 50)
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerStreet", 50)
            TextField(strTableName, "CustomerCityStatePostalCode", 255)
            TextField(strTableName, "CustomerEmail", 50)
            TextField(strTableName, "BusinessWebsite", 50)
            ' The six TTL columns only store amounts as currency. Any totalling from the item rows
            ' happens outside this routine.
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            MemoField(strTableName, "Footer")
            ' Tax1Name and Tax2Name are 50-character text columns added alongside the currency
            ' TTLTax1 and TTLTax2 columns.
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            ' EstimatesInvoicesID is added last, after the text and memo columns. The items table
            ' adds the same column name near its start.
            NumericField(strTableName, "EstimatesInvoicesID")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the smallest table in the module: a 50-character symptom name plus a memo column for
    ''' free-length detail.
    ''' </summary>
    Public Sub SymptomsMainSd()

        Try

            Dim strTableName As String = "SymptomsMainSd"

            CreateTable(strTableName)
            TextField(strTableName, "SymptomName", 50)
            MemoField(strTableName, "Detail")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Same two 50-character Make and Model columns as VehicleMakesModelsRh. Only the table name
    ''' passed to each call differs, so a width change has to be made in both routines.
    ''' </summary>
    Public Sub VehicleMakesModelsAi()

        Try

            Dim strTableName As String = "VehicleMakesModelsAi"

            CreateTable(strTableName)
            TextField(strTableName, "Make", 50)
            TextField(strTableName, "Model", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors VehicleMakesModelsAi column for column under its own table name.
    ''' </summary>
    Public Sub VehicleMakesModelsRh()

        Try

            Dim strTableName As String = "VehicleMakesModelsRh"

            CreateTable(strTableName)
            TextField(strTableName, "Make", 50)
            TextField(strTableName, "Model", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Holds display and scheduling options. FirstDayOfWeek is stored as 50-character text rather
    ''' than a number, and the flags are boolean columns.
    ''' </summary>
    Public Sub SettingsAp()

        Try

            Dim strTableName As String = "SettingsAp"

            CreateTable(strTableName)
            TextField(strTableName, "FirstDayOfWeek", 50)
            BooleanField(strTableName, "RoundedCorners")
            BooleanField(strTableName, "GradientBackground")
            BooleanField(strTableName, "AutoSizeColumns")
            BooleanField(strTableName, "UseEmployeeSchedule")
            ' TimeOffColor is added as a numeric column here, the same type the appointment tables
            ' use for CellColor.
            NumericField(strTableName, "TimeOffColor")
            BooleanField(strTableName, "UseEmployeeServiceExclusions")
            BooleanField(strTableName, "AllowViewPrintHours")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out one appointment row per record. The column list matches FaAppointmentsMain entry
    ''' for entry. SsResourceAppointmentsMain starts with the same list, except for ResourceName in
    ''' the EmployeeName position. Each copy is written out separately, so an edit to one does not
    ''' reach the others.
    ''' </summary>
    Public Sub ApAppointmentsMain()

        Try

            Dim strTableName As String = "ApAppointmentsMain"

            CreateTable(strTableName)
            ' StartDate and StartTime are two separate date columns, so the day and the time of
            ' day are stored in different fields of the same row.
            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "Phone", 50)
            TextField(strTableName, "EmployeeName", 100)
            NumericField(strTableName, "CellColor")
            NumericField(strTableName, "Length")
            ' The visit-state flags CheckedOut, CustomerInService, CustomerArrived, Deleted and
            ' NoShow are independent boolean columns. The schema does not enforce which
            ' combinations may occur together.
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
            ' Services are held in five fixed slots, each a numeric ID column paired with a name
            ' column. A sixth service would need new columns in this routine and in its copies.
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
            ' The alarm columns are one 50-character text column followed by five boolean state
            ' flags.
            TextField(strTableName, "AlarmWindowText", 50)
            BooleanField(strTableName, "AlarmIsArmed")
            BooleanField(strTableName, "AlarmReminder")
            BooleanField(strTableName, "AlarmAllowOpen")
            BooleanField(strTableName, "AlarmAllowSnooze")
            BooleanField(strTableName, "AlarmWasDismissed")
            BooleanField(strTableName, "Uploaded")
            NumericField(strTableName, "WaitingListID")
            MemoField(strTableName, "ServiceDescription")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the same eight column names, in the same order, as SettingsAp, under its own table
    ''' name.
    ''' </summary>
    Public Sub SettingsFa()

        Try

            Dim strTableName As String = "SettingsFa"

            CreateTable(strTableName)
            TextField(strTableName, "FirstDayOfWeek", 50)
            BooleanField(strTableName, "RoundedCorners")
            BooleanField(strTableName, "GradientBackground")
            BooleanField(strTableName, "AutoSizeColumns")
            BooleanField(strTableName, "UseEmployeeSchedule")
            BooleanField(strTableName, "TimeOffColor")
            BooleanField(strTableName, "UseEmployeeServiceExclusions")
            BooleanField(strTableName, "AllowViewPrintHours")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Column for column the same appointment layout as ApAppointmentsMain, created under the
    ''' FaAppointmentsMain table name.
    ''' </summary>
    Public Sub FaAppointmentsMain()

        Try

            Dim strTableName As String = "FaAppointmentsMain"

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
            MemoField(strTableName, "ServiceDescription")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lists resources by name, type and notes. NotebookSortOrderSs is a plain numeric column, and
    ''' nothing here fills it or checks that its values are unique.
    ''' </summary>
    Public Sub ResourcesMainSs()

        Try

            Dim strTableName As String = "ResourcesMainSs"

            CreateTable(strTableName)
            TextField(strTableName, "ResourceName", 50)
            TextField(strTableName, "ResourceType", 50)
            MemoField(strTableName, "Notes")
            NumericField(strTableName, "NotebookSortOrderSs")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the appointment layout with ResourceName in place of EmployeeName. It then appends
    ''' three columns that the other two copies lack: Notes, EmployeeID and EmployeeName.
    ''' </summary>
    Public Sub SsResourceAppointmentsMain()

        Try

            Dim strTableName As String = "SsResourceAppointmentsMain"

            CreateTable(strTableName)
            DateField(strTableName, "StartDate")
            DateField(strTableName, "StartTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "Phone", 50)
            TextField(strTableName, "ResourceName", 100)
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
            MemoField(strTableName, "ServiceDescription")
            MemoField(strTableName, "Notes")
            ' EmployeeID and EmployeeName come after the shared layout. Here EmployeeName is 50
            ' characters, whereas the other appointment tables give it 100.
            NumericField(strTableName, "EmployeeID")
            TextField(strTableName, "EmployeeName", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Records card-payment responses, one row per call, with a date stamp and the order ID. All of
    ''' the response values are kept as text, so codes are stored exactly as received.
    ''' </summary>
    Public Sub SsPaymentTechTransactions()

        Try

            Dim strTableName As String = "SsPaymentTechTransactions"

            CreateTable(strTableName)
            DateField(strTableName, "DateTimeStamp")
            NumericField(strTableName, "OrderID")
            TextField(strTableName, "ResponseCode", 50)
            ' ResponseCodeText is the widest text column in the module, at 1000 characters.
            ' CVVResponse and BankApprovalCode get 150 and 100, and the remaining codes get 50.
            TextField(strTableName, "ResponseCodeText", 1000)
            TextField(strTableName, "SecondaryResponseCode", 50)
            TextField(strTableName, "BankApprovalCode", 100)
            TextField(strTableName, "BankTransactionID", 50)
            TextField(strTableName, "BatchID", 50)
            TextField(strTableName, "ReferenceID", 50)
            TextField(strTableName, "ISOCode", 50)
            TextField(strTableName, "AVSCode", 50)
            TextField(strTableName, "CVVResponse", 150)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Records employee clock entries with a transaction date, TimeIn and TimeOut date columns, and
    ''' separate Hours and Minutes numeric columns.
    ''' </summary>
    Public Sub SpTimeTransactions()

        Try

            Dim strTableName As String = "SpTimeTransactions"

            CreateTable(strTableName)
            DateField(strTableName, "TransactionDate")
            NumericField(strTableName, "EmployeeID")
            DateField(strTableName, "TimeIn")
            DateField(strTableName, "TimeOut")
            ' Hours and Minutes are stored as their own columns. This routine does not derive them
            ' from TimeIn and TimeOut, so the two sets of values can disagree unless the writer
            ' keeps them in step.
            NumericField(strTableName, "Hours")
            NumericField(strTableName, "Minutes")
            BooleanField(strTableName, "AdminModified")
            MemoField(strTableName, "Notes")
            MemoField(strTableName, "EmployeeNotes")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the tool inventory table: name, cost, purchase and loan details, location, image
    ''' name and model and serial numbers.
    ''' </summary>
    Public Sub SrToolsMain()

        Try

            Dim strTableName As String = "SrToolsMain"

            CreateTable(strTableName)
            TextField(strTableName, "ToolName", 50)
            ' Cost is added through NumericDecimalField, while the purchase-order and invoice
            ' tables add their money columns through CurrencyField.
            NumericDecimalField(strTableName, "Cost")
            MemoField(strTableName, "Warranty")
            DateField(strTableName, "DatePurchased")
            TextField(strTableName, "PurchasedFrom", 150)
            TextField(strTableName, "LoanedTo", 100)
            DateField(strTableName, "DateLoaned")
            TextField(strTableName, "Location", 50)
            ' The Loaned flag is a separate boolean column next to the LoanedTo and DateLoaned
            ' columns, so the schema itself does not tie the flag to those values.
            BooleanField(strTableName, "Loaned")
            MemoField(strTableName, "Notes")
            TextField(strTableName, "ImageName", 50)
            TextField(strTableName, "ModelNumber", 50)
            TextField(strTableName, "SerialNumber", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Creates purchase-order line items. PurchaseOrderID is a plain numeric column, and nothing in
    ''' this routine ties it to PurchaseOrdersMainSr.
    ''' </summary>
    Public Sub PurchaseOrdersItemsSr()

        Try

            Dim strTableName As String = "PurchaseOrdersItemsSr"

            CreateTable(strTableName)
            NumericField(strTableName, "PurchaseOrderID")
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            ' Cost, Tax1 and Tax2 are stored per line as currency. Any line total is left to the
            ' code that reads the rows.
            CurrencyField(strTableName, "Cost")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the purchase-order header table: date created, supplier ID and name, invoice number
    ''' and date, and the four amounts.
    ''' </summary>
    Public Sub PurchaseOrdersMainSr()

        Try

            Dim strTableName As String = "PurchaseOrdersMainSr"

            CreateTable(strTableName)
            DateField(strTableName, "DateCreated")
            NumericField(strTableName, "SupplierID")
            TextField(strTableName, "SupplierName", 50)
            TextField(strTableName, "InvoiceNumber", 50)
            DateField(strTableName, "InvoiceDate")
            ' SubTotal, Tax1, Tax2 and Total are all stored as currency columns. This routine does
            ' not compute Total from the other three or from the item rows.
            CurrencyField(strTableName, "SubTotal")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            CurrencyField(strTableName, "Total")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

#End Region

End Module
