' Makes sure a set of database tables for estimates, invoices, their line items, loyalty points,
' returns and unit types exist with their expected columns. Every public sub follows the same
' sequence. It fixes one table-name literal and calls CreateTable with it. It then makes one
' helper call per listed column (NumericField, TextField with a size, DateField, CurrencyField,
' MemoField or BooleanField), each with that same name. The subs share only the procedure-name
' variable written when an error is logged, so they can run in any order. Each sub catches its own
' exceptions and logs them, so a failure inside the Try does not reach the caller.
Partial Module modCheckTables

    ''' <summary>
    ''' Declares the header, totals and line-item columns for the EstimatesInvoicesMainAi table. The
    ''' Rh, Ss, Ba and Fo subs below repeat this exact column list in the same order and differ only
    ''' in the table-name literal. A column added or resized here has to be changed in all five to
    ''' keep those tables alike.
    ''' </summary>
    Public Sub EstimatesInvoicesMainAi()
        ' The Try covers table creation and every column call, so the first exception skips all
        ' remaining columns of this table. Columns handled before the failure are not undone by
        ' this code.
        Try

            ' The one literal is passed to CreateTable and to every column call, so the table is
            ' renamed by editing only this string. The error log uses the sub's own name, not this
            ' literal.
            Dim strTableName As String = "EstimatesInvoicesMainAi"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            ' Columns are requested only after CreateTable has run with the same name. If
            ' CreateTable throws, control jumps to the Catch and none of these column calls run.
            NumericField(strTableName, "OrderID")
            ' The third argument to TextField is the size requested for the text column. Most text
            ' columns here use 50, BusinessCityStatePostalCode and CustomerName use 100, and
            ' CustomerCityStatePostalCode uses 255.
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
            TextField(strTableName, "BusinessCityStatePostalCode", 100)
            TextField(strTableName, "BusinessPhoneFax", 50)
            TextField(strTableName, "BusinessEmailAddress", 50)
            TextField(strTableName, "BusinessWebsite", 50)
            ' Identifier columns such as CustomerID and VehicleID go through the same NumericField
            ' helper as counts like Mileage and Qty, so this code gives them no key or index of
            ' their own.
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            TextField(strTableName, "CustomerStreet", 50)
            TextField(strTableName, "CustomerCityStatePostalCode", 255)
            TextField(strTableName, "CustomerEmail", 50)
            TextField(strTableName, "BusinessWebsite", 50)
            NumericField(strTableName, "VehicleID")
            TextField(strTableName, "YearMakeModel", 50)
            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "License", 50)
            NumericField(strTableName, "Mileage")
            ' Money values use CurrencyField rather than NumericField. The nine TTL columns are
            ' declared as separate values, and nothing in this schema code computes TTLTotal from
            ' the others.
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSublets")
            CurrencyField(strTableName, "TTLFuelOil")
            CurrencyField(strTableName, "TTLMisc")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            ' MemoField takes no size argument, unlike TextField, and is used here for longer free
            ' text: Footer, PrintNotes and Comments.
            MemoField(strTableName, "Footer")
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            ' From here down the columns match the block declared by the Items tables, starting at
            ' EstimatesInvoicesID, plus an extra InvoiceID. OrderID is already declared above, so
            ' this Main table carries header and item columns side by side.
            NumericField(strTableName, "EstimatesInvoicesID")
            NumericField(strTableName, "InvoiceID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            ' GetCurrentMethod runs inside this sub, so it yields this sub's name. A failure here
            ' logs "modCheckTables: EstimatesInvoicesMainAi: " followed by the exception message
            ' and a trailing space.
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            ' strPublicProcedureName is assigned, not declared, in this sub, so after it returns
            ' the variable still holds the name of the latest sub that logged an error. Only
            ' ex.Message is passed to LogError, and nothing is rethrown, so the caller gets no
            ' signal that the table check failed.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same column list as EstimatesInvoicesMainAi, applied to the EstimatesInvoicesMainRh table.
    ''' </summary>
    Public Sub EstimatesInvoicesMainRh()
        Try

            Dim strTableName As String = "EstimatesInvoicesMainRh"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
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
            NumericField(strTableName, "VehicleID")
            TextField(strTableName, "YearMakeModel", 50)
            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "License", 50)
            NumericField(strTableName, "Mileage")
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSublets")
            CurrencyField(strTableName, "TTLFuelOil")
            CurrencyField(strTableName, "TTLMisc")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            MemoField(strTableName, "Footer")
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            NumericField(strTableName, "EstimatesInvoicesID")
            NumericField(strTableName, "InvoiceID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            ' Logs under the name EstimatesInvoicesMainRh, which is what tells this failure apart
            ' in the log from the four other identical Main subs.
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same column list as EstimatesInvoicesMainAi, applied to the EstimatesInvoicesMainSs table.
    ''' Its item and loyalty companions below also carry the Ss suffix.
    ''' </summary>
    Public Sub EstimatesInvoicesMainSs()
        Try

            Dim strTableName As String = "EstimatesInvoicesMainSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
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
            NumericField(strTableName, "VehicleID")
            TextField(strTableName, "YearMakeModel", 50)
            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "License", 50)
            NumericField(strTableName, "Mileage")
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSublets")
            CurrencyField(strTableName, "TTLFuelOil")
            CurrencyField(strTableName, "TTLMisc")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            MemoField(strTableName, "Footer")
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            NumericField(strTableName, "EstimatesInvoicesID")
            NumericField(strTableName, "InvoiceID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same column list as EstimatesInvoicesMainAi, applied to the EstimatesInvoicesMainBa table.
    ''' </summary>
    Public Sub EstimatesInvoicesMainBa()
        Try

            Dim strTableName As String = "EstimatesInvoicesMainBa"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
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
            NumericField(strTableName, "VehicleID")
            TextField(strTableName, "YearMakeModel", 50)
            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "License", 50)
            NumericField(strTableName, "Mileage")
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSublets")
            CurrencyField(strTableName, "TTLFuelOil")
            CurrencyField(strTableName, "TTLMisc")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            MemoField(strTableName, "Footer")
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            NumericField(strTableName, "EstimatesInvoicesID")
            NumericField(strTableName, "InvoiceID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same column list as EstimatesInvoicesMainAi, applied to the EstimatesInvoicesMainFo table.
    ''' It is the last of the five Main variants.
    ''' </summary>
    Public Sub EstimatesInvoicesMainFo()
        Try

            Dim strTableName As String = "EstimatesInvoicesMainFo"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            TextField(strTableName, "OrderType", 50)
            NumericField(strTableName, "OrderNumber")
            DateField(strTableName, "PrintDate")
            TextField(strTableName, "BusinessName", 50)
            TextField(strTableName, "BusinessStreet", 50)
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
            NumericField(strTableName, "VehicleID")
            TextField(strTableName, "YearMakeModel", 50)
            TextField(strTableName, "VIN", 50)
            TextField(strTableName, "License", 50)
            NumericField(strTableName, "Mileage")
            CurrencyField(strTableName, "TTLLabor")
            CurrencyField(strTableName, "TTLParts")
            CurrencyField(strTableName, "TTLSublets")
            CurrencyField(strTableName, "TTLFuelOil")
            CurrencyField(strTableName, "TTLMisc")
            CurrencyField(strTableName, "TTLSale")
            CurrencyField(strTableName, "TTLTax1")
            CurrencyField(strTableName, "TTLTax2")
            CurrencyField(strTableName, "TTLTotal")
            MemoField(strTableName, "Footer")
            TextField(strTableName, "Tax1Name", 50)
            TextField(strTableName, "Tax2Name", 50)
            TextField(strTableName, "PaidText", 50)
            MemoField(strTableName, "PrintNotes")
            TextField(strTableName, "AppID", 50)
            NumericField(strTableName, "EstimatesInvoicesID")
            NumericField(strTableName, "InvoiceID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares the line-item columns for EstimatesInvoicesItems. OrderID and EstimatesInvoicesID
    ''' use the same column names as the Main tables, and the rest describe one item's type, code,
    ''' name, quantity, labor hours, prices, taxes, comments and part condition.
    ''' </summary>
    Public Sub EstimatesInvoicesItems()
        Try

            Dim strTableName As String = "EstimatesInvoicesItems"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            ' All thirteen calls here match the item block of the Main tables. There are no
            ' header, totals or InvoiceID columns.
            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same thirteen columns as EstimatesInvoicesItems, for a table whose literal is
    ''' InvoicesItemsAi. That name does not begin with EstimatesInvoices as the other Items tables
    ''' do, so code that opens it must use this exact string.
    ''' </summary>
    Public Sub InvoicesItemsAi()
        Try

            Dim strTableName As String = "InvoicesItemsAi"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same thirteen item columns, applied to the EstimatesInvoicesItemsSs table.
    ''' </summary>
    Public Sub EstimatesInvoicesItemsSs()
        Try

            Dim strTableName As String = "EstimatesInvoicesItemsSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same thirteen item columns, applied to the EstimatesInvoicesItemsBa table.
    ''' </summary>
    Public Sub EstimatesInvoicesItemsBa()
        Try

            Dim strTableName As String = "EstimatesInvoicesItemsBa"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same thirteen item columns, applied to the EstimatesInvoicesItemsFo table.
    ''' </summary>
    Public Sub EstimatesInvoicesItemsFo()
        Try

            Dim strTableName As String = "EstimatesInvoicesItemsFo"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")
            NumericField(strTableName, "EstimatesInvoicesID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            NumericField(strTableName, "Qty")
            NumericField(strTableName, "LaborHours")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            MemoField(strTableName, "Comments")
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares columns for a points record. It holds the customer, the sales ticket and receipt
    ''' number, when the points were awarded, how many were awarded and redeemed, and an expiry
    ''' date.
    ''' </summary>
    Public Sub LoyaltyPointsMainSs()

        Try

            Dim strTableName As String = "LoyaltyPointsMainSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "CustomerID")
            ' SalesTicketsMainID and ReceiptNumber are both plain numeric columns. The column
            ' names refer to a sales ticket, but nothing in this code enforces that link.
            NumericField(strTableName, "SalesTicketsMainID")
            NumericField(strTableName, "ReceiptNumber")
            DateField(strTableName, "DateAwarded")
            ' The award time is a 50-character text column, separate from the DateAwarded date
            ' column, so any code comparing award times works with text rather than a date value.
            TextField(strTableName, "TimeAwarded", 50)
            ' PointsAwarded and PointsRedeemed sit on the same row as two numeric columns. Nothing
            ' here limits redeemed points to the number awarded.
            NumericField(strTableName, "PointsAwarded")
            NumericField(strTableName, "PointsRedeemed")
            DateField(strTableName, "ExpireDate")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Declares four columns: CustomerID, SalesTicketsMainID and PointsRedeemed, which match names
    ''' in LoyaltyPointsMainSs, plus a DateRedeemed date in place of the award and expiry dates.
    ''' </summary>
    Public Sub LoyaltyPointsRedeemedSs()

        Try

            Dim strTableName As String = "LoyaltyPointsRedeemedSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "CustomerID")
            NumericField(strTableName, "SalesTicketsMainID")
            DateField(strTableName, "DateRedeemed")
            NumericField(strTableName, "PointsRedeemed")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Declares a return header with its date, order number, customer, item, tax and total amounts,
    ''' a Closed flag and free-text comments.
    ''' </summary>
    Public Sub ReturnsMainSs()
        Try

            Dim strTableName As String = "ReturnsMainSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            DateField(strTableName, "DateOfReturn")
            NumericField(strTableName, "OrderNumber")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "CustomerName", 100)
            ' Amounts are split into items, two taxes and a total, following the Tax1/Tax2 split
            ' used by the order tables. This code does not compute TotalAmount from the other
            ' three.
            CurrencyField(strTableName, "ItemsAmount")
            CurrencyField(strTableName, "Tax1Amount")
            CurrencyField(strTableName, "Tax2Amount")
            CurrencyField(strTableName, "TotalAmount")
            ' BooleanField is used only twice in this module, here for Closed and later for
            ' ReturnToInventory in ReturnsItemsSs.
            BooleanField(strTableName, "Closed")
            MemoField(strTableName, "Comments")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares returned-item columns. ReturnMainID is a numeric column whose name refers to the
    ''' ReturnsMainSs table, and CustomerID is repeated on every item row.
    ''' </summary>
    Public Sub ReturnsItemsSs()
        Try

            Dim strTableName As String = "ReturnsItemsSs"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            NumericField(strTableName, "ReturnMainID")
            NumericField(strTableName, "CustomerID")
            TextField(strTableName, "ItemType", 50)
            TextField(strTableName, "ItemCode", 50)
            TextField(strTableName, "ItemName", 50)
            ' Unlike the order item tables, this table has no LaborHours or PartCondition columns.
            ' It adds a TotalPriceWithTax currency column next to TotalPrice, Tax1 and Tax2.
            NumericField(strTableName, "Qty")
            CurrencyField(strTableName, "SinglePrice")
            CurrencyField(strTableName, "TotalPrice")
            CurrencyField(strTableName, "Tax1")
            CurrencyField(strTableName, "Tax2")
            CurrencyField(strTableName, "TotalPriceWithTax")
            ' ReturnToInventory is a per-item boolean, so each returned item carries its own flag,
            ' independent of the header's Closed flag.
            BooleanField(strTableName, "ReturnToInventory")
            MemoField(strTableName, "Comments")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Declares unit-type columns: a UnitType code, a description, free-text notes and three
    ''' numeric capacity limits.
    ''' </summary>
    Public Sub UnitTypesMainHo()
        Try

            Dim strTableName As String = "UnitTypesMainHo"

            'create new DB table if it does not exist
            CreateTable(strTableName)

            ' At 20, UnitType has the smallest text size requested anywhere in this module, so
            ' longer codes may not fit.
            TextField(strTableName, "UnitType", 20)
            TextField(strTableName, "Description", 50)
            MemoField(strTableName, "Notes")
            ' MaxAdults, MaxChildren and MaxPeople are independent numeric columns. Nothing here
            ' requires MaxPeople to equal or exceed the sum of the other two.
            NumericField(strTableName, "MaxAdults")
            NumericField(strTableName, "MaxChildren")
            NumericField(strTableName, "MaxPeople")

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            ' Same logging as the other subs, so a failure here is recorded as "modCheckTables:
            ' UnitTypesMainHo: " plus the message, and the caller continues.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
