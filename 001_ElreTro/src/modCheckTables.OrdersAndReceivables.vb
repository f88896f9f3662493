' Builds the database schema for orders, work descriptions, parts categories, gift certificates,
' order symptoms, postcards, providers, purchase orders and receivables, one public procedure per
' table. Each procedure calls CreateTable once with a literal table name and then calls one column
' helper per field (DateField, NumericField, TextField, CurrencyField, BooleanField, MemoField),
' always passing that same name. The column helpers come after CreateTable in every procedure.
' Each procedure wraps its calls in its own Try, so a failure stops only the remaining columns of
' that table and is logged rather than raised. The shared variable strPublicProcedureName is
' overwritten by whichever procedure fails last.
Partial Module modCheckTables
    ''' <summary>
    ''' Declares the "OrdersMainSr" order table with 43 columns. It is the only OrdersMain variant
    ''' here that ends with a WorkDescription column.
    ''' </summary>
    Public Sub OrdersMainSr()

        Try

            ' Every call below reads this one local, so the table name is written only once. The
            ' name in the error log comes from reflection, not from this string, so renaming the
            ' table leaves the log text unchanged.
            Dim strTableName As String = "OrdersMainSr"

            ' CreateTable runs first because every column call below names this table.
            CreateTable(strTableName)

            ' The helper that is called sets the column type. TextField also takes a length:
            ' CustomerName is 100 while CustomerLastName is 50, so each text column's size is set
            ' at its own call.
            DateField(strTableName, "CreationDateTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerLastName", 50)
            NumericField(strTableName, "VehicleID")
            NumericField(strTableName, "VehicleMileagePrevious")
            NumericField(strTableName, "VehicleMileageCurrent")
            TextField(strTableName, "YearMakeModel", 50)
            ' The cost totals, tax totals and TotalTotal are CurrencyField columns, unlike the
            ' mileage and ID columns, which use NumericField.
            CurrencyField(strTableName, "TotalCost")
            CurrencyField(strTableName, "TotalLabor")
            CurrencyField(strTableName, "TotalParts")
            CurrencyField(strTableName, "TotalSublets")
            CurrencyField(strTableName, "TotalJobPacks")
            CurrencyField(strTableName, "TotalMiscItems")
            CurrencyField(strTableName, "TotalFuelOil")
            BooleanField(strTableName, "PrintNotes")
            ' Notes is a MemoField, so it has no length argument, unlike the TextField columns
            ' around it.
            MemoField(strTableName, "Notes")
            NumericField(strTableName, "Employee1ID")
            NumericField(strTableName, "Employee2ID")
            TextField(strTableName, "OrderType", 50)
            BooleanField(strTableName, "Closed")
            CurrencyField(strTableName, "TotalTax1")
            CurrencyField(strTableName, "TotalTax2")
            CurrencyField(strTableName, "TotalTotal")
            TextField(strTableName, "RepairStatus", 50)
            MemoField(strTableName, "RepairStatusComments")
            ' OrderNumber is a NumericField column of its own, separate from any key that
            ' CreateTable may add.
            NumericField(strTableName, "OrderNumber")
            TextField(strTableName, "MiscItemName", 50)
            NumericField(strTableName, "LoyaltyPointsRedeemed")
            ' AppID is a 20-character text column here and in the other OrdersMain variants that
            ' declare it.
            TextField(strTableName, "AppID", 20)
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Removed")
            DateField(strTableName, "ClosedDateTime")
            BooleanField(strTableName, "VehicleGivenDirectlyToCustomer")
            BooleanField(strTableName, "ReturnReplacedParts")
            BooleanField(strTableName, "CallWhenworkComplete")
            ' Dates and times of day each get their own DateField column: in, due and done each
            ' appear as a Date/Time pair.
            DateField(strTableName, "VehicleInDate")
            DateField(strTableName, "VehicleInTime")
            DateField(strTableName, "VehicleDueDate")
            DateField(strTableName, "VehicleDueTime")
            ' Column names go to the helpers exactly as written. Changing the casing or spelling
            ' of a literal such as "VehicledoneDate" passes a different name to DateField.
            DateField(strTableName, "VehicledoneDate")
            DateField(strTableName, "VehicleDoneTime")
            ' The 150 length matches the WorkDescription column in the WorkDescriptionSr table
            ' below.
            TextField(strTableName, "WorkDescription", 150)

        Catch ex As Exception
            ' GetCurrentMethod().Name gives the name of the enclosing Sub, here "OrdersMainSr".
            ' The result is stored in the shared strPublicProcedureName before logging.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The logged text is "modCheckTables: OrdersMainSr: " followed by the exception
            ' message and a trailing space. The exception is not rethrown, so the caller goes on
            ' as if the call had succeeded.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Declares a one-column "WorkDescriptionSr" table with a 150-character WorkDescription column,
    ''' the same length as in OrdersMainSr.
    ''' </summary>
    Public Sub WorkDescriptionSr()

        Try

            Dim strTableName As String = "WorkDescriptionSr"

            CreateTable(strTableName)

            TextField(strTableName, "WorkDescription", 150)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Declares a one-column "PartsCategoriesSr" table holding a 50-character CategoryName.
    ''' </summary>
    Public Sub PartsCategoriesSr()

        Try

            Dim strTableName As String = "PartsCategoriesSr"

            CreateTable(strTableName)

            TextField(strTableName, "CategoryName", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Declares the "OrdersMainAi" table with the same 42 columns, in the same order, as
    ''' OrdersMainSr minus the final WorkDescription column.
    ''' </summary>
    Public Sub OrdersMainAi()
        Try

            Dim strTableName As String = "OrdersMainAi"

            ' If CreateTable throws, the Catch below is reached at once and none of the 42 column
            ' calls run.
            CreateTable(strTableName)

            DateField(strTableName, "CreationDateTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerLastName", 50)
            NumericField(strTableName, "VehicleID")
            NumericField(strTableName, "VehicleMileagePrevious")
            NumericField(strTableName, "VehicleMileageCurrent")
            TextField(strTableName, "YearMakeModel", 50)
            CurrencyField(strTableName, "TotalCost")
            CurrencyField(strTableName, "TotalLabor")
            CurrencyField(strTableName, "TotalParts")
            CurrencyField(strTableName, "TotalSublets")
            CurrencyField(strTableName, "TotalJobPacks")
            CurrencyField(strTableName, "TotalMiscItems")
            CurrencyField(strTableName, "TotalFuelOil")
            BooleanField(strTableName, "PrintNotes")
            MemoField(strTableName, "Notes")
            NumericField(strTableName, "Employee1ID")
            NumericField(strTableName, "Employee2ID")
            TextField(strTableName, "OrderType", 50)
            BooleanField(strTableName, "Closed")
            CurrencyField(strTableName, "TotalTax1")
            CurrencyField(strTableName, "TotalTax2")
            CurrencyField(strTableName, "TotalTotal")
            TextField(strTableName, "RepairStatus", 50)
            MemoField(strTableName, "RepairStatusComments")
            NumericField(strTableName, "OrderNumber")
            TextField(strTableName, "MiscItemName", 50)
            NumericField(strTableName, "LoyaltyPointsRedeemed")
            TextField(strTableName, "AppID", 20)
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Removed")
            DateField(strTableName, "ClosedDateTime")
            BooleanField(strTableName, "VehicleGivenDirectlyToCustomer")
            BooleanField(strTableName, "ReturnReplacedParts")
            BooleanField(strTableName, "CallWhenworkComplete")
            ' The six vehicle in, due and done Date/Time columns repeat the OrdersMainSr layout,
            ' including the lowercase "VehicledoneDate" literal.
            DateField(strTableName, "VehicleInDate")
            DateField(strTableName, "VehicleInTime")
            DateField(strTableName, "VehicleDueDate")
            DateField(strTableName, "VehicleDueTime")
            DateField(strTableName, "VehicledoneDate")
            DateField(strTableName, "VehicleDoneTime")

        Catch ex As Exception
            ' Logs under the name "OrdersMainAi", which reflection takes from the Sub itself.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "OrdersMainRh" with exactly the same column list as OrdersMainAi. A column added to
    ''' one variant must be added here separately to keep them matching.
    ''' </summary>
    Public Sub OrdersMainRh()
        Try

            Dim strTableName As String = "OrdersMainRh"

            ' CreateTable comes first, as in every procedure in this module.
            CreateTable(strTableName)

            DateField(strTableName, "CreationDateTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerLastName", 50)
            NumericField(strTableName, "VehicleID")
            NumericField(strTableName, "VehicleMileagePrevious")
            NumericField(strTableName, "VehicleMileageCurrent")
            TextField(strTableName, "YearMakeModel", 50)
            CurrencyField(strTableName, "TotalCost")
            CurrencyField(strTableName, "TotalLabor")
            CurrencyField(strTableName, "TotalParts")
            CurrencyField(strTableName, "TotalSublets")
            CurrencyField(strTableName, "TotalJobPacks")
            CurrencyField(strTableName, "TotalMiscItems")
            CurrencyField(strTableName, "TotalFuelOil")
            BooleanField(strTableName, "PrintNotes")
            MemoField(strTableName, "Notes")
            NumericField(strTableName, "Employee1ID")
            NumericField(strTableName, "Employee2ID")
            TextField(strTableName, "OrderType", 50)
            BooleanField(strTableName, "Closed")
            CurrencyField(strTableName, "TotalTax1")
            CurrencyField(strTableName, "TotalTax2")
            CurrencyField(strTableName, "TotalTotal")
            TextField(strTableName, "RepairStatus", 50)
            MemoField(strTableName, "RepairStatusComments")
            NumericField(strTableName, "OrderNumber")
            TextField(strTableName, "MiscItemName", 50)
            NumericField(strTableName, "LoyaltyPointsRedeemed")
            TextField(strTableName, "AppID", 20)
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Removed")
            DateField(strTableName, "ClosedDateTime")
            BooleanField(strTableName, "VehicleGivenDirectlyToCustomer")
            BooleanField(strTableName, "ReturnReplacedParts")
            BooleanField(strTableName, "CallWhenworkComplete")
            DateField(strTableName, "VehicleInDate")
            DateField(strTableName, "VehicleInTime")
            DateField(strTableName, "VehicleDueDate")
            DateField(strTableName, "VehicleDueTime")
            DateField(strTableName, "VehicledoneDate")
            DateField(strTableName, "VehicleDoneTime")

        Catch ex As Exception
            ' A failure in any of the column calls above skips the rest and is logged as
            ' "modCheckTables: OrdersMainRh: " plus the message.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "OrdersMainSd", an order table keyed to jobs instead of vehicles. It has no vehicle
    ''' ID, mileage, YearMakeModel, LoyaltyPointsRedeemed, AppID or VehicleGivenDirectlyToCustomer
    ''' columns, and none of the six vehicle Date/Time columns.
    ''' </summary>
    Public Sub OrdersMainSd()
        Try

            Dim strTableName As String = "OrdersMainSd"

            CreateTable(strTableName)

            DateField(strTableName, "CreationDateTime")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerLastName", 50)
            ' JobID and a 75-character JobTitle stand where the vehicle columns are in the other
            ' OrdersMain variants.
            NumericField(strTableName, "JobID")
            TextField(strTableName, "JobTitle", 75)
            CurrencyField(strTableName, "TotalCost")
            CurrencyField(strTableName, "TotalLabor")
            CurrencyField(strTableName, "TotalParts")
            CurrencyField(strTableName, "TotalSublets")
            CurrencyField(strTableName, "TotalJobPacks")
            CurrencyField(strTableName, "TotalMiscItems")
            CurrencyField(strTableName, "TotalFuelOil")
            BooleanField(strTableName, "PrintNotes")
            MemoField(strTableName, "Notes")
            NumericField(strTableName, "Employee1ID")
            NumericField(strTableName, "Employee2ID")
            TextField(strTableName, "OrderType", 50)
            BooleanField(strTableName, "Closed")
            CurrencyField(strTableName, "TotalTax1")
            CurrencyField(strTableName, "TotalTax2")
            CurrencyField(strTableName, "TotalTotal")
            TextField(strTableName, "RepairStatus", 50)
            MemoField(strTableName, "RepairStatusComments")
            ' OrderNumber, MiscItemName and the order flags keep the names and types used in the
            ' other variants, so code reading those columns works the same across all four order
            ' tables.
            NumericField(strTableName, "OrderNumber")
            TextField(strTableName, "MiscItemName", 50)
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Removed")
            DateField(strTableName, "ClosedDateTime")
            ' The table ends with ReturnReplacedParts and CallWhenworkComplete but has no
            ' VehicleGivenDirectlyToCustomer column before them.
            BooleanField(strTableName, "ReturnReplacedParts")
            BooleanField(strTableName, "CallWhenworkComplete")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "LiveGiftCerts" with 11 columns. Amount is a NumericField rather than a
    ''' CurrencyField, and Used and Status are 10-character text columns, not BooleanField flags.
    ''' </summary>
    Public Sub LiveGiftCerts()
        Try

            Dim strTableName As String = "LiveGiftCerts"

            CreateTable(strTableName)

            TextField(strTableName, "ItemCode", 50)
            NumericField(strTableName, "CustomerID")
            DateField(strTableName, "DatePurchased")
            DateField(strTableName, "ExpireDate")
            ' GiftCertNumber is numeric, while ItemCode and ServiceItemCode are 50-character text.
            NumericField(strTableName, "GiftCertNumber")
            TextField(strTableName, "ServiceItemCode", 50)
            NumericField(strTableName, "Amount")
            TextField(strTableName, "Used", 10)
            ' TicketsMainID is a plain NumericField; nothing here links it to another table.
            NumericField(strTableName, "TicketsMainID")
            TextField(strTableName, "AppID", 20)
            TextField(strTableName, "Status", 10)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "OrdersSymptoms" with a numeric OrderID and a MemoField Symptom, so the symptom
    ''' text has no length argument.
    ''' </summary>
    Public Sub OrdersSymptoms()
        Try

            Dim strTableName As String = "OrdersSymptoms"

            ' Every procedure repeats the same CreateTable-then-columns pattern, so a table can be
            ' rebuilt by calling its procedure on its own.
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            MemoField(strTableName, "Symptom")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "PostCardsMain" with 13 text columns, all 50 characters long, including eight
    ''' separately numbered MarketingTextLine columns.
    ''' </summary>
    Public Sub PostCardsMain()
        Try

            Dim strTableName As String = "PostCardsMain"

            CreateTable(strTableName)

            TextField(strTableName, "PostCardName", 50)
            TextField(strTableName, "Category", 50)
            TextField(strTableName, "Heading", 50)
            TextField(strTableName, "SubHeading", 50)
            TextField(strTableName, "DateRange", 50)
            ' The marketing lines are separate columns, not one memo, so a ninth line needs a new
            ' TextField call here.
            TextField(strTableName, "MarketingTextLine1", 50)
            TextField(strTableName, "MarketingTextLine2", 50)
            TextField(strTableName, "MarketingTextLine3", 50)
            TextField(strTableName, "MarketingTextLine4", 50)
            TextField(strTableName, "MarketingTextLine5", 50)
            TextField(strTableName, "MarketingTextLine6", 50)
            TextField(strTableName, "MarketingTextLine7", 50)
            TextField(strTableName, "MarketingTextLine8", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ProvidersMainSc". ImageName is a MemoField while the contact columns are
    ''' 50-character text.
    ''' </summary>
    Public Sub ProvidersMainSc()
        Try

            Dim strTableName As String = "ProvidersMainSc"

            CreateTable(strTableName)

            TextField(strTableName, "ProviderName", 50)
            TextField(strTableName, "CellPhone", 50)
            TextField(strTableName, "Email", 50)
            ' IncludeInApptNotebookSc is a flag and NotebookSortOrderSc a number; both are
            ' declared here and set elsewhere.
            BooleanField(strTableName, "IncludeInApptNotebookSc")
            NumericField(strTableName, "NotebookSortOrderSc")
            TextField(strTableName, "AppID", 20)
            MemoField(strTableName, "ImageName")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "PurchaseOrdersItems", line items tied to a purchase order by the numeric
    ''' PurchaseOrderID.
    ''' </summary>
    Public Sub PurchaseOrdersItems()
        Try

            Dim strTableName As String = "PurchaseOrdersItems"

            CreateTable(strTableName)

            NumericField(strTableName, "PurchaseOrderID")
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            ' Qty is a NumericField while Cost and the two tax columns are CurrencyField.
            NumericField(strTableName, "Qty")
            CurrencyField(strTableName, "Cost")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            ' AppID is a MemoField in this table, unlike the 20-character TextField AppID in the
            ' order and gift certificate tables.
            MemoField(strTableName, "AppID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "PurchaseOrdersMain", the header that carries supplier, invoice and total columns
    ''' for purchase orders.
    ''' </summary>
    Public Sub PurchaseOrdersMain()
        Try

            Dim strTableName As String = "PurchaseOrdersMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateCreated")
            NumericField(strTableName, "SupplierID")
            TextField(strTableName, "SupplierName", 50)
            ' InvoiceNumber is a MemoField, so it holds text of any length rather than a number.
            MemoField(strTableName, "InvoiceNumber")
            DateField(strTableName, "InvoiceDate")
            ' SubTotal, Tax1, Tax2 and Total are each declared as CurrencyField; this code does
            ' not compute them.
            CurrencyField(strTableName, "SubTotal")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            CurrencyField(strTableName, "Total")
            MemoField(strTableName, "AppID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "PurchaseOrdersItemsSs" with the same seven leading columns as PurchaseOrdersItems
    ''' but no AppID column.
    ''' </summary>
    Public Sub PurchaseOrdersItemsSs()
        Try

            Dim strTableName As String = "PurchaseOrdersItemsSs"

            CreateTable(strTableName)

            NumericField(strTableName, "PurchaseOrderID")
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            CurrencyField(strTableName, "Cost")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")

        Catch ex As Exception
            ' Logs under "PurchaseOrdersItemsSs" and returns without raising.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "PurchaseOrdersMainSs", which matches PurchaseOrdersMain up to Total, then adds a
    ''' Processed flag in place of AppID.
    ''' </summary>
    Public Sub PurchaseOrdersMainSs()
        Try

            Dim strTableName As String = "PurchaseOrdersMainSs"
            ' CreateTable still comes before the column calls here, even with no blank line
            ' between them.
            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateCreated")
            NumericField(strTableName, "SupplierID")
            TextField(strTableName, "SupplierName", 50)
            MemoField(strTableName, "InvoiceNumber")
            DateField(strTableName, "InvoiceDate")
            CurrencyField(strTableName, "SubTotal")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            CurrencyField(strTableName, "Total")
            BooleanField(strTableName, "Processed")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMain". CustomerID and OrderID are MemoField columns here, not numeric.
    ''' </summary>
    Public Sub ReceivablesMain()
        Try

            Dim strTableName As String = "ReceivablesMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            MemoField(strTableName, "CustomerID")
            MemoField(strTableName, "OrderID")
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            ' The three flags QuickBooksSynchronized, Upload and Uploaded are separate
            ' BooleanField columns, so each can be set on its own.
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Upload")
            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMainSa". CustomerID and OrderID are numeric here, and it adds a
    ''' TotalInvoiceAmount currency column.
    ''' </summary>
    Public Sub ReceivablesMainSa()
        Try

            Dim strTableName As String = "ReceivablesMainSa"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            NumericField(strTableName, "CustomerID")
            ' ChangeNumericScale comes right after the NumericField call for the same column, so
            ' it acts on a column that has just been declared. Keep each pair together and in this
            ' order.
            ChangeNumericScale(strTableName, "CustomerID")
            NumericField(strTableName, "OrderID")
            ' OrderID goes through the same NumericField-then-ChangeNumericScale pair as
            ' CustomerID.
            ChangeNumericScale(strTableName, "OrderID")
            ' TotalInvoiceAmount is declared only in this receivables variant.
            CurrencyField(strTableName, "TotalInvoiceAmount")
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Upload")
            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMainSd" with numeric, rescaled CustomerID and OrderID like
    ''' ReceivablesMainSa. It has no TotalInvoiceAmount and no Upload or Uploaded flags.
    ''' </summary>
    Public Sub ReceivablesMainSd()
        Try

            Dim strTableName As String = "ReceivablesMainSd"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            NumericField(strTableName, "CustomerID")
            ' Same pairing as in ReceivablesMainSa: the scale change follows the numeric column it
            ' applies to.
            ChangeNumericScale(strTableName, "CustomerID")
            NumericField(strTableName, "OrderID")
            ChangeNumericScale(strTableName, "OrderID")
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            ' QuickBooksSynchronized is the only flag column in this variant.
            BooleanField(strTableName, "QuickBooksSynchronized")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMainSs" with the same nine columns as ReceivablesMain, including
    ''' MemoField CustomerID and OrderID.
    ''' </summary>
    Public Sub ReceivablesMainSs()
        Try

            Dim strTableName As String = "ReceivablesMainSs"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            ' These ID columns are MemoField, so no ChangeNumericScale call follows them as it
            ' does in the Sa and Sd variants.
            MemoField(strTableName, "CustomerID")
            MemoField(strTableName, "OrderID")
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Upload")
            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMainSt", again identical in columns and order to ReceivablesMain.
    ''' </summary>
    Public Sub ReceivablesMainSt()
        Try

            Dim strTableName As String = "ReceivablesMainSt"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            MemoField(strTableName, "CustomerID")
            MemoField(strTableName, "OrderID")
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Upload")
            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            ' Reflection gives "ReceivablesMainSt" for the log, so copying this block into another
            ' Sub still logs the right procedure name.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares "ReceivablesMainFo" with the ReceivablesMain column set: memo IDs, owed and paid
    ''' amounts, and three flags.
    ''' </summary>
    Public Sub ReceivablesMainFo()
        Try

            Dim strTableName As String = "ReceivablesMainFo"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")
            DateField(strTableName, "DateTimeEntered")
            MemoField(strTableName, "CustomerID")
            MemoField(strTableName, "OrderID")
            ' AmountOwed and AmountPaid are stored as separate currency columns; no balance column
            ' is declared.
            CurrencyField(strTableName, "AmountOwed")
            CurrencyField(strTableName, "AmountPaid")
            BooleanField(strTableName, "QuickBooksSynchronized")
            BooleanField(strTableName, "Upload")
            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Logs "modCheckTables: ReceivablesMainFo: " plus the exception message. Execution
            ' then returns normally to the caller, as in every procedure above.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
