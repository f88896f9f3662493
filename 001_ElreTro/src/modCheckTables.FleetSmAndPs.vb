' Defines the column layout of a series of tables, with one public procedure per table. Every
' procedure puts its table name in a local TableName and passes it to CreateTable. It then calls
' NumericField, TextField, DateField, CurrencyField, MemoField or BooleanField once per column, in
' a fixed order, and some TextField calls add a length argument. All of a procedure's calls sit in
' one Try block, so the first exception skips that procedure's remaining column calls. The catch
' then reports the procedure name and message through LogError and does not rethrow, so the caller
' carries on. The catch blocks all write to the shared strPublicProcedureName variable.
Partial Module modCheckTables
    
    ''' <summary>
    ''' Lays out a two-column table of numeric EmployeeID and ServiceID values, with no text, date
    ''' or flag columns.
    ''' </summary>
    Public Sub EmployeesServiceExclusions()

        Try

            Dim TableName As String = "EmployeesServiceExclusions"

            ' CreateTable is called with the same name ahead of both field calls; if it throws,
            ' control jumps to the catch and neither numeric column is attempted.
            CreateTable(TableName)
            NumericField(TableName, "EmployeeID")
            NumericField(TableName, "ServiceID")

        Catch ex As Exception
            ' GetCurrentMethod called inside the catch resolves to the enclosing Sub, so a failure
            ' with message "X" logs "modCheckTables: EmployeesServiceExclusions: X " with a
            ' trailing space.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Passes the same two numeric columns as EmployeesServiceExclusions under another table name,
    ''' so a change to one column list is not carried over to the other.
    ''' </summary>
    Public Sub SsEmployeesServiceExclusions()

        Try

            Dim TableName As String = "SsEmployeesServiceExclusions"

            CreateTable(TableName)
            NumericField(TableName, "EmployeeID")
            NumericField(TableName, "ServiceID")

        Catch ex As Exception
            ' strPublicProcedureName is shared, so the next procedure that fails overwrites this
            ' value; it only holds this name until then.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out twenty text columns, none with a length argument, so every one of them gets
    ''' whatever TextField uses when the size is omitted.
    ''' </summary>
    Public Sub SettingsLanguage()

        Try
            Dim TableName As String = "SettingsLanguage"

            CreateTable(TableName)
            ' Columns are processed in call order; if, say, the Hrs call throws, Invoice through
            ' StatusText are not processed on this run.
            TextField(TableName, "Customer")
            TextField(TableName, "Description")
            TextField(TableName, "Estimate")
            TextField(TableName, "ExtPrice")
            TextField(TableName, "Hrs")
            TextField(TableName, "Invoice")
            TextField(TableName, "Price")
            TextField(TableName, "Qty")
            TextField(TableName, "Vehicle")
            TextField(TableName, "Labor")
            TextField(TableName, "Parts")
            TextField(TableName, "Packages")
            TextField(TableName, "SubTotal")
            TextField(TableName, "Total")
            TextField(TableName, "Sublets")
            TextField(TableName, "MiscItems")
            TextField(TableName, "InText")
            TextField(TableName, "OutText")
            TextField(TableName, "ViewHoursText")
            TextField(TableName, "StatusText")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Mixes column kinds: numeric IDs and odometer readings, one date, three text columns and a
    ''' memo for free-form notes.
    ''' </summary>
    Public Sub FuelLogMain()

        Try
            Dim TableName As String = "FuelLogMain"

            CreateTable(TableName)
            NumericField(TableName, "VehicleID")
            DateField(TableName, "DateFueled")
            NumericField(TableName, "FuelAmount")
            NumericField(TableName, "DriverID")
            ' Grade gets length 20 and Dealer gets 75, while Brand passes no length, so these
            ' three text columns need not end up the same size.
            TextField(TableName, "Grade", 20)
            TextField(TableName, "Brand")
            TextField(TableName, "Dealer", 75)
            ' Both odometer readings are laid out as separate numeric columns; nothing in this
            ' procedure derives one from the other.
            NumericField(TableName, "PreviousOdometer")
            NumericField(TableName, "CurrentOdometer")
            MemoField(TableName, "Notes")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out a maintenance header: numeric order and vehicle numbers, start and completion
    ''' dates, text and memo descriptions, seven currency totals and two flags.
    ''' </summary>
    Public Sub FleetMaintenanceMain()

        Try
            Dim TableName As String = "FleetMaintenanceMain"

            CreateTable(TableName)
            NumericField(TableName, "OrderNumber")
            NumericField(TableName, "VehicleID")
            DateField(TableName, "DateStarted")
            DateField(TableName, "DateCompleted")
            ' ServicedBy gets length 75 and Description gets 250; Details uses MemoField rather
            ' than TextField.
            TextField(TableName, "ServicedBy", 75)
            TextField(TableName, "Description", 250)
            MemoField(TableName, "Details")
            ' The TTL-prefixed currency columns are only laid out here as stored values; no total
            ' is computed by this code.
            CurrencyField(TableName, "TTLLabor")
            CurrencyField(TableName, "TTLParts")
            CurrencyField(TableName, "TTLMisc")
            CurrencyField(TableName, "TTLDiscount")
            CurrencyField(TableName, "TTLTax1")
            CurrencyField(TableName, "TTLTax2")
            CurrencyField(TableName, "TTLTotal")
            ' Warrantied and Closed are the only BooleanField calls in this table and come last,
            ' so an earlier exception leaves both unprocessed.
            BooleanField(TableName, "Warrantied")
            BooleanField(TableName, "Closed")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out item rows with thirteen columns: a numeric FleetMaintenanceMainID, item text, hours
    ''' and quantity, four currency amounts, notes, a warranty flag and a supplier number.
    ''' </summary>
    Public Sub FleetMaintenanceItems()

        Try
            Dim TableName As String = "FleetMaintenanceItems"

            CreateTable(TableName)
            NumericField(TableName, "FleetMaintenanceMainID")
            ' ItemType gets length 20 and ItemCode 50, while ItemName passes no length.
            TextField(TableName, "ItemType", 20)
            TextField(TableName, "ItemCode", 50)
            TextField(TableName, "ItemName")
            ' LaborHours and Qty go through NumericField, the same helper used for the ID columns.
            NumericField(TableName, "LaborHours")
            NumericField(TableName, "Qty")
            CurrencyField(TableName, "SinglePrice")
            CurrencyField(TableName, "TotalPrice")
            ' Tax1 and Tax2 are currency columns here, but ItemsMainPs lays out columns with the
            ' same names as BooleanField, so code reading both tables must treat them differently.
            CurrencyField(TableName, "Tax1")
            CurrencyField(TableName, "Tax2")
            MemoField(TableName, "Notes")
            BooleanField(TableName, "Warrantied")
            NumericField(TableName, "SupplierID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub


    ''' <summary>
    ''' Passes exactly the same column list as SMCollections: CollectionName, Notes and Name1 to
    ''' Name10, with every text column at length 50.
    ''' </summary>
    Public Sub SMCollectionTemplates()

        Try
            Dim TableName As String = "SMCollectionTemplates"

            CreateTable(TableName)
            TextField(TableName, "CollectionName", 50)
            MemoField(TableName, "Notes")
            ' The ten numbered slots are written out as ten separate calls, so adding another slot
            ' means adding another call in both this procedure and SMCollections.
            TextField(TableName, "Name1", 50)
            TextField(TableName, "Name2", 50)
            TextField(TableName, "Name3", 50)
            TextField(TableName, "Name4", 50)
            TextField(TableName, "Name5", 50)
            TextField(TableName, "Name6", 50)
            TextField(TableName, "Name7", 50)
            TextField(TableName, "Name8", 50)
            TextField(TableName, "Name9", 50)
            TextField(TableName, "Name10", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors SMCollectionTemplates column for column; keep the two lists in step when either one
    ''' is edited.
    ''' </summary>
    Public Sub SMCollections()

        Try
            Dim TableName As String = "SMCollections"

            CreateTable(TableName)
            TextField(TableName, "CollectionName", 50)
            MemoField(TableName, "Notes")
            TextField(TableName, "Name1", 50)
            TextField(TableName, "Name2", 50)
            TextField(TableName, "Name3", 50)
            TextField(TableName, "Name4", 50)
            TextField(TableName, "Name5", 50)
            TextField(TableName, "Name6", 50)
            TextField(TableName, "Name7", 50)
            TextField(TableName, "Name8", 50)
            TextField(TableName, "Name9", 50)
            TextField(TableName, "Name10", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the largest inventory table in this group, with forty-six column calls after
    ''' CreateTable covering collection, item, vendor, purchase, pricing, notes, images and
    ''' user-defined columns.
    ''' </summary>
    Public Sub SMInventory()

        Try
            Dim TableName As String = "SMInventory"

            CreateTable(TableName)
            ' CollectionID is numeric while CollectionType is text at length 50, so the two are
            ' stored as different kinds.
            NumericField(TableName, "CollectionID")
            TextField(TableName, "CollectionType", 50)
            TextField(TableName, "ItemCode", 50)
            TextField(TableName, "ItemName", 50)
            TextField(TableName, "Category1", 50)
            NumericField(TableName, "QuantityOnHand")
            TextField(TableName, "Category2", 50)
            TextField(TableName, "Category3", 50)
            ' DateEntered and DatePurchased are the two date columns here, laid out apart from
            ' each other in the call order.
            DateField(TableName, "DateEntered")
            NumericField(TableName, "VendorID")
            TextField(TableName, "VendorName", 50)
            TextField(TableName, "Manufacturer", 50)
            TextField(TableName, "Brand", 50)
            DateField(TableName, "DatePurchased")
            ' Cost, TaxPaid, TotalValue and ShippingPaid are laid out as separate currency
            ' columns; this procedure does no arithmetic between them.
            CurrencyField(TableName, "Cost")
            CurrencyField(TableName, "TaxPaid")
            CurrencyField(TableName, "TotalValue")
            CurrencyField(TableName, "ShippingPaid")
            TextField(TableName, "Condition", 50)
            NumericField(TableName, "QuantityOnHand")
            TextField(TableName, "Location", 50)
            CurrencyField(TableName, "SellingPrice")
            ' Three memo columns follow SellingPrice, so they are processed only if every earlier
            ' call succeeded.
            MemoField(TableName, "NotesMain")
            MemoField(TableName, "Notes2")
            MemoField(TableName, "Notes3")
            ' Image1 to Image10 each get length 255, the longest text length used in this group.
            TextField(TableName, "Image1", 255)
            TextField(TableName, "Image2", 255)
            TextField(TableName, "Image3", 255)
            TextField(TableName, "Image4", 255)
            TextField(TableName, "Image5", 255)
            TextField(TableName, "Image6", 255)
            TextField(TableName, "Image7", 255)
            TextField(TableName, "Image8", 255)
            TextField(TableName, "Image9", 255)
            TextField(TableName, "Image10", 255)
            ' MainImageNumber is numeric, and nothing in this procedure limits it to the ten image
            ' columns above.
            NumericField(TableName, "MainImageNumber")
            ' UserDefined1 to UserDefined10 match the ten UserDefinedNName columns in SettingsSM
            ' by number, all at length 50.
            TextField(TableName, "UserDefined1", 50)
            TextField(TableName, "UserDefined2", 50)
            TextField(TableName, "UserDefined3", 50)
            TextField(TableName, "UserDefined4", 50)
            TextField(TableName, "UserDefined5", 50)
            TextField(TableName, "UserDefined6", 50)
            TextField(TableName, "UserDefined7", 50)
            TextField(TableName, "UserDefined8", 50)
            TextField(TableName, "UserDefined9", 50)
            TextField(TableName, "UserDefined10", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out twelve text columns at length 50: a user name, a collection type, and ten
    ''' UserDefinedNName columns numbered like the UserDefined columns in SMInventory.
    ''' </summary>
    Public Sub SettingsSM()

        Try
            Dim TableName As String = "SettingsSM"

            CreateTable(TableName)
            TextField(TableName, "UserName", 50)
            TextField(TableName, "CollectionType", 50)
            TextField(TableName, "UserDefined1Name", 50)
            TextField(TableName, "UserDefined2Name", 50)
            TextField(TableName, "UserDefined3Name", 50)
            TextField(TableName, "UserDefined4Name", 50)
            TextField(TableName, "UserDefined5Name", 50)
            TextField(TableName, "UserDefined6Name", 50)
            TextField(TableName, "UserDefined7Name", 50)
            TextField(TableName, "UserDefined8Name", 50)
            TextField(TableName, "UserDefined9Name", 50)
            TextField(TableName, "UserDefined10Name", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out fifteen memo columns whose names match those in Settings2Ps one for one; the names
    ''' are used as they stand.
    ''' </summary>
    Public Sub Settings2Sm()

        Try
            Dim TableName As String = "Settings2Sm"

            CreateTable(TableName)
            ' Every column in this table goes through MemoField, and none uses a length argument.
            MemoField(TableName, "D1")
            MemoField(TableName, "E2")
            MemoField(TableName, "GD1")
            MemoField(TableName, "LD")
            MemoField(TableName, "LD1")
            MemoField(TableName, "LD2")
            MemoField(TableName, "LD3")
            MemoField(TableName, "LD4")
            MemoField(TableName, "UC")
            MemoField(TableName, "XT")
            MemoField(TableName, "XT2")
            MemoField(TableName, "XT3")
            MemoField(TableName, "XT4")
            MemoField(TableName, "XT5")
            MemoField(TableName, "G5817")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out a vendor table with ten text columns and one memo; ContactName and WebAddress get
    ''' length 100, and the other text columns get 50.
    ''' </summary>
    Public Sub SMVendors()

        Try
            Dim TableName As String = "SMVendors"

            CreateTable(TableName)
            TextField(TableName, "BusinessName", 50)
            TextField(TableName, "ContactName", 100)
            TextField(TableName, "Street", 50)
            TextField(TableName, "City", 50)
            TextField(TableName, "State", 50)
            TextField(TableName, "PostalCode", 50)
            TextField(TableName, "Country", 50)
            TextField(TableName, "EmailAddress", 50)
            TextField(TableName, "WebAddress", 100)
            TextField(TableName, "Phone", 50)
            MemoField(TableName, "Notes")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Passes the same fifteen memo column names as Settings2Sm under another table name; an edit
    ''' to either list needs a matching edit in the other.
    ''' </summary>
    Public Sub Settings2Ps()

        Try

            Dim TableName As String = "Settings2Ps"

            CreateTable(TableName)
            MemoField(TableName, "D1")
            MemoField(TableName, "E2")
            MemoField(TableName, "GD1")
            MemoField(TableName, "LD")
            MemoField(TableName, "LD1")
            MemoField(TableName, "LD2")
            MemoField(TableName, "LD3")
            MemoField(TableName, "LD4")
            MemoField(TableName, "UC")
            MemoField(TableName, "XT")
            MemoField(TableName, "XT2")
            MemoField(TableName, "XT3")
            MemoField(TableName, "XT4")
            MemoField(TableName, "XT5")
            MemoField(TableName, "G5817")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out twenty-two item columns: text descriptors at length 50, notes, prices, sale dates,
    ''' stock quantities, a supplier number, an image name memo, two tax flags, cost and a
    ''' pricing-type text column.
    ''' </summary>
    Public Sub ItemsMainPs()

        Try
            Dim TableName As String = "ItemsMainPs"

            CreateTable(TableName)
            TextField(TableName, "ItemCode", 50)
            TextField(TableName, "ItemName", 50)
            TextField(TableName, "ItemType", 50)
            TextField(TableName, "Category", 50)
            TextField(TableName, "Brand", 50)
            TextField(TableName, "ItemSize", 50)
            MemoField(TableName, "Notes")
            ' Price, NormalPrice and SalePrice are three separate currency columns, and
            ' SaleStartDate and SaleEndDate are stored as plain dates with no ordering check here.
            CurrencyField(TableName, "Price")
            CurrencyField(TableName, "NormalPrice")
            CurrencyField(TableName, "SalePrice")
            DateField(TableName, "SaleStartDate")
            DateField(TableName, "SaleEndDate")
            ' MinQty, Quantity, StockLevel and ReorderQty are all numeric, and no relation between
            ' them is enforced in this procedure.
            NumericField(TableName, "MinQty")
            NumericField(TableName, "Quantity")
            NumericField(TableName, "StockLevel")
            NumericField(TableName, "ReorderQty")
            NumericField(TableName, "SupplierID")
            MemoField(TableName, "ImageName")
            ' Tax1 and Tax2 are flags in this table, unlike the currency columns of the same names
            ' in the item tables.
            BooleanField(TableName, "Tax1")
            BooleanField(TableName, "Tax2")
            CurrencyField(TableName, "Cost")
            TextField(TableName, "CurrentPricingType", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out sale line items linked by a numeric SalesTicketsMainID, with item text, prices,
    ''' comments, two tax amounts, a quantity and a cost.
    ''' </summary>
    Public Sub SalesTicketsItemsPs()

        Try
            Dim TableName As String = "SalesTicketsItemsPs"

            CreateTable(TableName)
            NumericField(TableName, "SalesTicketsMainID")
            TextField(TableName, "ItemCode", 50)
            TextField(TableName, "ItemName", 50)
            TextField(TableName, "ItemType", 50)
            ' SinglePrice and TotalPrice are stored side by side as currency; no calculation of
            ' one from the other happens here.
            CurrencyField(TableName, "SinglePrice")
            CurrencyField(TableName, "TotalPrice")
            MemoField(TableName, "Comments")
            CurrencyField(TableName, "Tax1")
            CurrencyField(TableName, "Tax2")
            NumericField(TableName, "Qty")
            CurrencyField(TableName, "Cost")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out a sale header with timestamps, customer and employee numbers, customer names,
    ''' totals, payment text and several flags.
    ''' </summary>
    Public Sub SalesTicketsMainPs()

        Try
            Dim TableName As String = "SalesTicketsMainPs"

            CreateTable(TableName)
            ' CreationDateTime and ClosedDateTime both go through DateField, the same helper used
            ' for date-only columns elsewhere.
            DateField(TableName, "CreationDateTime")
            NumericField(TableName, "CustomerID")
            TextField(TableName, "CustomerName", 50)
            TextField(TableName, "CustomerLastName", 50)
            CurrencyField(TableName, "TotalSale")
            CurrencyField(TableName, "TotalCost")
            ' Two employee number columns sit beside each other, so a ticket row can record up to
            ' two employees.
            NumericField(TableName, "Employee1ID")
            NumericField(TableName, "Employee2ID")
            BooleanField(TableName, "Closed")
            DateField(TableName, "ClosedDateTime")
            TextField(TableName, "PaymentType", 50)
            TextField(TableName, "CreditCardType", 50)
            CurrencyField(TableName, "TotalTax1")
            CurrencyField(TableName, "TotalTax2")
            CurrencyField(TableName, "TotalTotal")
            NumericField(TableName, "OrderNumber")
            ' Removed, VoidOrder and QuickBooksSynchronized are separate BooleanField calls; Notes
            ' falls between the last two, so the sync flag is processed last.
            BooleanField(TableName, "Removed")
            BooleanField(TableName, "VoidOrder")
            MemoField(TableName, "Notes")
            BooleanField(TableName, "QuickBooksSynchronized")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out a settings table with a numeric CurrentInvoiceNumber, print and inventory flags,
    ''' and one text column at length 100.
    ''' </summary>
    Public Sub SettingsPs()

        Try
            Dim TableName As String = "SettingsPs"

            CreateTable(TableName)
            NumericField(TableName, "CurrentInvoiceNumber")
            BooleanField(TableName, "PrintReceipts")
            BooleanField(TableName, "PrintSalesTickets")
            BooleanField(TableName, "PrintSalesTickets")
            TextField(TableName, "ReceiptText", 100)
            BooleanField(TableName, "UpdateInventory")
            BooleanField(TableName, "AllowNonStockItems")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Holds business header columns, sale totals and per-item columns in a single table, so header
    ''' values repeat alongside each item's columns.
    ''' </summary>
    Public Sub InvoiceMainPs()

        Try
            Dim TableName As String = "InvoiceMainPs"

            CreateTable(TableName)
            NumericField(TableName, "OrderID")
            NumericField(TableName, "OrderNumber")
            DateField(TableName, "PrintDate")
            TextField(TableName, "BusinessName")
            TextField(TableName, "BusinessStreet")
            ' BusinessCityStatePostalCode is the only business text column given a length (100);
            ' the others use the TextField default.
            TextField(TableName, "BusinessCityStatePostalCode", 100)
            TextField(TableName, "BusinessPhoneFax")
            TextField(TableName, "BusinessEmailAddress")
            TextField(TableName, "BusinessWebsite")
            CurrencyField(TableName, "TTLSale")
            CurrencyField(TableName, "TTLTax1")
            CurrencyField(TableName, "TTLTax2")
            CurrencyField(TableName, "TTLTotal")
            MemoField(TableName, "Footer")
            TextField(TableName, "Tax1Name")
            TextField(TableName, "Tax2Name")
            ' The columns from InvoiceID onward describe an individual item rather than the
            ' business or the totals.
            NumericField(TableName, "InvoiceID")
            TextField(TableName, "ItemCode")
            TextField(TableName, "ItemName")
            NumericField(TableName, "Qty")
            CurrencyField(TableName, "SinglePrice")
            CurrencyField(TableName, "TotalPrice")
            CurrencyField(TableName, "Tax1")
            CurrencyField(TableName, "Tax2")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Lays out forty-nine columns in one table covering order, business, customer, vehicle,
    ''' totals, print text and per-item detail.
    ''' </summary>
    Public Sub EstimatesInvoicesMain()

        Try
            Dim TableName As String = "EstimatesInvoicesMain"

            CreateTable(TableName)
            NumericField(TableName, "OrderID")
            ' OrderType is a text column with no length, set next to the numeric OrderID and
            ' OrderNumber.
            TextField(TableName, "OrderType")
            NumericField(TableName, "OrderNumber")
            DateField(TableName, "PrintDate")
            TextField(TableName, "BusinessName")
            TextField(TableName, "BusinessStreet")
            TextField(TableName, "BusinessCityStatePostalCode", 100)
            TextField(TableName, "BusinessPhoneFax")
            TextField(TableName, "BusinessEmailAddress")
            TextField(TableName, "BusinessWebsite")
            NumericField(TableName, "CustomerID")
            ' Customer text lengths vary: CustomerName gets 100, Street and Email get 50, and
            ' CustomerCityStatePostalCode gets 255, compared with 100 for the business equivalent.
            TextField(TableName, "CustomerName", 100)
            TextField(TableName, "CustomerStreet", 50)
            TextField(TableName, "CustomerCityStatePostalCode", 255)
            TextField(TableName, "CustomerEmail", 50)
            TextField(TableName, "BusinessWebsite", 50)
            ' The vehicle columns mix a numeric VehicleID and Mileage with text YearMakeModel, VIN
            ' and License, none of which has a length.
            NumericField(TableName, "VehicleID")
            TextField(TableName, "YearMakeModel")
            TextField(TableName, "VIN")
            TextField(TableName, "License")
            NumericField(TableName, "Mileage")
            ' Nine currency totals follow: Labor, Parts, Sublets, FuelOil, Misc, Sale, Tax1, Tax2
            ' and Total, each stored as its own column.
            CurrencyField(TableName, "TTLLabor")
            CurrencyField(TableName, "TTLParts")
            CurrencyField(TableName, "TTLSublets")
            CurrencyField(TableName, "TTLFuelOil")
            CurrencyField(TableName, "TTLMisc")
            CurrencyField(TableName, "TTLSale")
            CurrencyField(TableName, "TTLTax1")
            CurrencyField(TableName, "TTLTax2")
            CurrencyField(TableName, "TTLTotal")
            MemoField(TableName, "Footer")
            TextField(TableName, "Tax1Name")
            TextField(TableName, "Tax2Name")
            ' PaidText and PrintNotes sit with Footer and the tax names, ahead of the item-level
            ' columns.
            TextField(TableName, "PaidText")
            MemoField(TableName, "PrintNotes")
            TextField(TableName, "AppID")
            ' The columns from EstimatesInvoicesID onward describe an individual item: its type,
            ' code, name, quantity, hours, prices, taxes, comments and condition.
            NumericField(TableName, "EstimatesInvoicesID")
            NumericField(TableName, "InvoiceID")
            TextField(TableName, "ItemType")
            TextField(TableName, "ItemCode")
            TextField(TableName, "ItemName")
            NumericField(TableName, "Qty")
            NumericField(TableName, "LaborHours")
            CurrencyField(TableName, "SinglePrice")
            CurrencyField(TableName, "TotalPrice")
            CurrencyField(TableName, "Tax1")
            CurrencyField(TableName, "Tax2")
            MemoField(TableName, "Comments")
            ' PartCondition is the last call, so any earlier exception leaves it unprocessed until
            ' this procedure runs again without failing.
            TextField(TableName, "PartCondition")

        Catch ex As Exception
            ' The logged name here is "EstimatesInvoicesMain", taken from the running method
            ' rather than from TableName, though in this procedure the two match.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

End Module
