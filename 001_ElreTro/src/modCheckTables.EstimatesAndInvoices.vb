' Defines the estimate and invoice table layouts. Each public sub puts a table name in a local,
' calls CreateTable with it, then makes one typed call per column with that same name:
' NumericField, TextField with a width, DateField, CurrencyField, MemoField or BooleanField.
' CreateTable comes first in every sub, and the column calls run in the written order. The only
' state the subs touch in common is strPublicProcedureName, which each catch block overwrites
' before passing a message to modUtils.LogError. All calls in a sub sit inside one Try, so an
' exception from any of them skips the rest of that table's columns and is logged rather than
' rethrown, and the caller sees no failure.
Partial Module modCheckTables

#Region "Estimates Tables"

#Region "Estimates Main"
    ''' <summary>
    ''' Builds the full estimate table. It holds order header, business, customer and vehicle
    ''' columns, twelve totals-area columns, twelve item columns, three upload columns and Notes,
    ''' which is 51 column calls after CreateTable. InvoicesMain builds the same set, but it adds
    ''' Notes straight after PrintNotes instead of last.
    ''' </summary>
    Public Sub EstimatesMain()
        ' CreateTable is inside the Try as well. If it fails, none of the column calls run, and
        ' the only trace is the log entry written in the catch block.
        Try
            ' The name is kept in one local and passed to every call, so all columns land on the
            ' table this sub created. Renaming the table means changing only this string.
            Dim TblName As String = "EstimatesMain"
            ' This has to run before the column calls, since each of them is given the same name
            ' and targets this table.
            Call CreateTable(TblName)

            ' OnlineCustID, OrderID and OrderNumber are numeric, while OrderType is text of width
            ' 50. PrintDate is the only DateField column in any table here.
            Call NumericField(TblName, "OnlineCustID")
            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            ' Tax1Name and Tax2Name share the 1/2 numbering with TTLTax1/TTLTax2 in the totals and
            ' with Tax1/Tax2 in the item block. A third tax would need columns added in all three
            ' places, in every main table sub.
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            ' City, state and postal code share one text column of width 100, double the 50 used
            ' by the other business columns. The customer block below uses the same 100 width.
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            ' CustomerID is numeric and the rest of the customer block is text. Unlike the
            ' business block, the customer block has no phone column.
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            ' Vehicle Record
            Call NumericField(TblName, "VehicleID")
            ' VehicleID and Mileage are numeric. YearMakeModel, VIN and License are text of width
            ' 50.
            Call TextField(TblName, "YearMakeModel", 50)
            Call TextField(TblName, "VIN", 50)
            Call TextField(TblName, "License", 50)
            Call NumericField(TblName, "Mileage")

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            ' This block has nine currency totals from TTLLabor to TTLTotal, followed by PaidText
            ' (width 20), the Footer memo and the PrintNotes flag. The Sd and Ai tables omit
            ' TTLFuelOil and TTLJobPacks, so code that writes totals into both kinds of table has
            ' to cope with those two columns being absent there.
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLFuelOil")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLJobPacks")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            Call BooleanField(TblName, "PrintNotes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            ' The item block runs from EstimatesInvoicesID to PartCondition and matches
            ' InvoicesItems column for column. InvoicesItems just puts OrderID in front, which
            ' this table already has among its header columns.
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            ' Qty and LaborHours go through NumericField, while SinglePrice, TotalPrice and the
            ' two item taxes go through CurrencyField.
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            ' AppID (width 20) with the Upload and Uploaded flags appears in every main table in
            ' this file. None of the item-only tables or InvoicesSymptoms has these three columns.
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")
            ' Notes Text
            Call MemoField(TblName, "Notes")


        Catch ex As Exception
            ' GetCurrentMethod returns the enclosing sub even inside the Catch, so here the shared
            ' variable becomes "EstimatesMain". It keeps whatever value the last assignment left.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' If a column call throws with message M, the log line reads "modCheckTables:
            ' EstimatesMain: M " with a trailing space. Execution then leaves the sub normally.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a job-based estimate table. It keeps the EstimatesMain order but replaces the vehicle
    ''' block with JobID and JobTitle and drops TTLFuelOil, TTLJobPacks and the item PartCondition,
    ''' which leaves 45 column calls.
    ''' </summary>
    Public Sub EstimatesMainSd()
        Try
            ' The Sd suffix lives only in this string. Nothing links this sub to EstimatesMain, so
            ' a change to a column they share has to be made in both subs by hand.
            Dim TblName As String = "EstimatesMainSd"
            Call CreateTable(TblName)

            Call NumericField(TblName, "OnlineCustID")
            Call NumericField(TblName, "OrderID")
            ' The header columns match EstimatesMain exactly, OnlineCustID included.
            ' InvoicesMainSd drops that first column.
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            'Job Records
            Call NumericField(TblName, "JobID")
            ' JobID and JobTitle stand in this position where EstimatesMain adds its five vehicle
            ' columns.
            Call TextField(TblName, "JobTitle", 50)

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            ' There are seven currency totals here against nine in EstimatesMain, with TTLFuelOil
            ' and TTLJobPacks left out. PaidText, Footer and PrintNotes follow as usual.
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            Call BooleanField(TblName, "PrintNotes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            ' This item block ends at Comments and adds no PartCondition column, so it has eleven
            ' item columns instead of twelve.
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")


            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            ' The upload columns come before Notes, and Notes is the last column added, the same
            ' order as in EstimatesMain.
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")
            ' Notes Text
            Call MemoField(TblName, "Notes")


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names EstimatesMainSd, for example "modCheckTables: EstimatesMainSd: M
            ' ". A failure here does not stop a caller from going on to other tables.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
#End Region

#Region "Estimates Items"
    ' For Symptom Checks Etc..
    Public Sub InvoicesSymptoms()
        ' This is the smallest table in the file. CreateTable is followed by a single text column,
        ' SymptomName, of width 50.
        Try

            Dim TblName As String = "InvoicesSymptoms"
            ' This sub adds no order or item key column, unlike every other table in this file.
            Call CreateTable(TblName)
            Call TextField(TblName, "SymptomName", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' On failure, SymptomName is never added and the log line names InvoicesSymptoms.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
#End Region

#Region "Estimates Items"
    ''' <summary>
    ''' Builds an item-only table: OrderID followed by the same twelve item columns the full invoice
    ''' tables carry, 13 column calls in all. It has no header, totals, upload flags or Notes.
    ''' </summary>
    Public Sub InvoicesItems()
        Try

            Dim TblName As String = "InvoicesItems"
            Call CreateTable(TblName)

            ' Items Records
            Call NumericField(TblName, "OrderID")
            ' OrderID is the only column outside the item block that this table shares with the
            ' main tables. The other twelve columns match their item blocks name for name and in
            ' the same order.
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            ' Widths match the main tables: 50 for ItemType, ItemCode, ItemName and PartCondition,
            ' and a memo for Comments.
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesItems. Columns after the failing call are not added.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same 13 columns in the same order as InvoicesItems, under another name.
    ''' InvoicesItemsOpenSa and InvoicesItemsSd repeat the list again, so a change to the items
    ''' layout has to be copied into all four subs.
    ''' </summary>
    Public Sub OpenInvoicesItemsSa()
        Try

            ' This name differs from InvoicesItemsOpenSa only in where "Open" sits. Mixing the two
            ' up sends every column call to the other table name.
            Dim TblName As String = "OpenInvoicesItemsSa"
            Call CreateTable(TblName)

            ' Items Records
            Call NumericField(TblName, "OrderID")
            ' OrderID is first and EstimatesInvoicesID second, the same as InvoicesItems.
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names OpenInvoicesItemsSa, which tells it apart from the near-identical
            ' sub below.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' This is a third copy of the InvoicesItems column list, identical in names, types, widths and
    ''' order. Only the table name differs.
    ''' </summary>
    Public Sub InvoicesItemsOpenSa()
        Try

            Dim TblName As String = "InvoicesItemsOpenSa"
            ' The same ordering rule applies: the table is created first, then columns are added
            ' in written order.
            Call CreateTable(TblName)

            ' Items Records
            Call NumericField(TblName, "OrderID")
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            ' PartCondition closes the item block here, as it does in InvoicesItems and
            ' OpenInvoicesItemsSa.
            Call TextField(TblName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesItemsOpenSa.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
#End Region

#End Region


#Region "Invoices Tables"

    ''' <summary>
    ''' Builds the full invoice table with the same 51 columns as EstimatesMain. The one difference
    ''' in order is that Notes is added right after PrintNotes instead of last.
    ''' </summary>
    Public Sub InvoicesMain()
        Try

            Dim TblName As String = "InvoicesMain"
            ' The invoice table is created and filled the same way as the estimate tables:
            ' CreateTable, then one typed call per column.
            Call CreateTable(TblName)

            Call NumericField(TblName, "OnlineCustID")
            ' The order header block is the same seven columns as EstimatesMain, OnlineCustID
            ' first and Tax2Name last.
            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            ' Vehicle Record
            Call NumericField(TblName, "VehicleID")
            ' The vehicle block is present here. InvoicesMainSd has no vehicle block, and
            ' InvoicesMainAi keeps one next to its job columns.
            Call TextField(TblName, "YearMakeModel", 50)
            Call TextField(TblName, "VIN", 50)
            Call TextField(TblName, "License", 50)
            Call NumericField(TblName, "Mileage")

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            ' This table has the full nine currency totals, including TTLFuelOil and TTLJobPacks.
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLFuelOil")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLJobPacks")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            ' PrintNotes is followed directly by the Notes memo in this table, while EstimatesMain
            ' adds Notes after the upload flags.
            Call BooleanField(TblName, "PrintNotes")
            ' Notes Text
            Call MemoField(TblName, "Notes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            ' The item block is the full twelve columns, including PartCondition, matching
            ' InvoicesItems after its OrderID.
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            ' Upload and Uploaded are the last columns added to this table.
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesMain. A failure partway leaves only the columns added
            ' before the failing call.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same 51 columns as InvoicesMain, in the same order, under the OpenInvoicesMainSa
    ''' name. InvoicesMainOpenSa is another copy, so a column change to the full invoice layout has
    ''' to be repeated in all three subs.
    ''' </summary>
    Public Sub OpenInvoicesMainSa()
        Try

            Dim TblName As String = "OpenInvoicesMainSa"
            ' As with the item tables, this name and InvoicesMainOpenSa differ only in where
            ' "Open" sits.
            Call CreateTable(TblName)

            Call NumericField(TblName, "OnlineCustID")
            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            ' Vehicle Record
            Call NumericField(TblName, "VehicleID")
            Call TextField(TblName, "YearMakeModel", 50)
            Call TextField(TblName, "VIN", 50)
            Call TextField(TblName, "License", 50)
            Call NumericField(TblName, "Mileage")

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            ' TTLFuelOil and TTLJobPacks are included, as in InvoicesMain.
            Call CurrencyField(TblName, "TTLFuelOil")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLJobPacks")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            ' Notes again follows PrintNotes directly, matching InvoicesMain rather than
            ' EstimatesMain.
            Call BooleanField(TblName, "PrintNotes")
            ' Notes Text
            Call MemoField(TblName, "Notes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names OpenInvoicesMainSa.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' This is another copy of the InvoicesMain column list, identical in names, types, widths and
    ''' order.
    ''' </summary>
    Public Sub InvoicesMainOpenSa()
        Try

            Dim TblName As String = "InvoicesMainOpenSa"
            ' CreateTable runs first, as in every sub here.
            Call CreateTable(TblName)

            Call NumericField(TblName, "OnlineCustID")
            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            ' Vehicle Record
            Call NumericField(TblName, "VehicleID")
            Call TextField(TblName, "YearMakeModel", 50)
            Call TextField(TblName, "VIN", 50)
            Call TextField(TblName, "License", 50)
            Call NumericField(TblName, "Mileage")

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLFuelOil")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLJobPacks")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            ' PrintNotes and Notes appear in the same order as in InvoicesMain.
            Call BooleanField(TblName, "PrintNotes")
            ' Notes Text
            Call MemoField(TblName, "Notes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            Call TextField(TblName, "PartCondition", 50)

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesMainOpenSa.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
#End Region

#Region "InvoicesSd"

    ''' <summary>
    ''' Builds the same 13 columns as InvoicesItems, PartCondition included, even though
    ''' InvoicesMainSd leaves PartCondition out of its own item block.
    ''' </summary>
    Public Sub InvoicesItemsSd()
        Try

            Dim TblName As String = "InvoicesItemsSd"
            ' The table is created first, as everywhere in this file.
            Call CreateTable(TblName)

            ' Items Records
            Call NumericField(TblName, "OrderID")
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")
            ' Of the Sd tables in this file, only this item table has PartCondition.
            Call TextField(TblName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesItemsSd.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a job-based invoice table, like EstimatesMainSd but without OnlineCustID and with
    ''' Notes moved to just after PrintNotes. That gives 44 column calls.
    ''' </summary>
    Public Sub InvoicesMainSd()
        Try

            Dim TblName As String = "InvoicesMainSd"
            Call CreateTable(TblName)

            ' OrderID opens this table. The estimate tables and the full invoice tables start with
            ' OnlineCustID before it.
            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            'Job Records
            Call NumericField(TblName, "JobID")
            ' JobTitle, with JobID just before it, replaces the vehicle block here, as in
            ' EstimatesMainSd.
            Call TextField(TblName, "JobTitle", 50)

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            ' The totals use the shorter seven-currency list, with no TTLFuelOil or TTLJobPacks.
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            Call BooleanField(TblName, "PrintNotes")
            ' Notes Text
            Call MemoField(TblName, "Notes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            ' The item block stops at Comments and has no PartCondition, which matches
            ' EstimatesMainSd.
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            Call MemoField(TblName, "Comments")

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            ' Upload and Uploaded close the table, after AppID.
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesMainSd.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
#End Region

#Region "Invoices Main Alldata"

    ''' <summary>
    ''' Builds an invoice table that carries both the vehicle block and the JobID/JobTitle pair. It
    ''' uses the shorter seven-total list, has no PartCondition and no OnlineCustID, which gives 49
    ''' column calls.
    ''' </summary>
    Public Sub InvoicesMainAi()
        Try

            Dim TblName As String = "InvoicesMainAi"
            ' CreateTable runs first, then the columns in written order.
            Call CreateTable(TblName)

            Call NumericField(TblName, "OrderID")
            Call TextField(TblName, "OrderType", 50)
            ' The header has six columns starting at OrderID, the same as InvoicesMainSd.
            Call NumericField(TblName, "OrderNumber")
            Call DateField(TblName, "PrintDate")
            Call TextField(TblName, "Tax1Name", 50)
            Call TextField(TblName, "Tax2Name", 50)

            ' Business Record 
            Call TextField(TblName, "BusinessName", 50)
            Call TextField(TblName, "BusinessStreet", 50)
            Call TextField(TblName, "BusinessCityStatePostalCode", 100)
            Call TextField(TblName, "BusinessPhoneFax", 50)
            Call TextField(TblName, "BusinessEmailAddress", 50)
            Call TextField(TblName, "BusinessWebsite", 50)

            ' Customer record
            Call NumericField(TblName, "CustomerID")
            Call TextField(TblName, "CustomerName", 50)
            Call TextField(TblName, "CustomerStreet", 50)
            Call TextField(TblName, "CustomerCityStatePostalCode", 100)
            Call TextField(TblName, "CustomerEmail", 50)

            ' Vehicle Record
            Call NumericField(TblName, "VehicleID")
            ' This vehicle block matches the one in InvoicesMain: VehicleID, YearMakeModel, VIN,
            ' License, Mileage.
            Call TextField(TblName, "YearMakeModel", 50)
            Call TextField(TblName, "VIN", 50)
            Call TextField(TblName, "License", 50)
            Call NumericField(TblName, "Mileage")


            'Job Records
            Call NumericField(TblName, "JobID")
            ' The job columns come straight after the vehicle block, so this table holds both
            ' kinds of reference. It is the only table in this file that has both.
            Call TextField(TblName, "JobTitle", 50)

            ' Totals 
            Call CurrencyField(TblName, "TTLLabor")
            ' The totals are the seven-currency list shared with the Sd tables.
            Call CurrencyField(TblName, "TTLParts")
            Call CurrencyField(TblName, "TTLSublets")
            Call CurrencyField(TblName, "TTLMisc")
            Call CurrencyField(TblName, "TTLTax1")
            Call CurrencyField(TblName, "TTLTax2")
            Call CurrencyField(TblName, "TTLTotal")
            Call TextField(TblName, "PaidText", 20)
            Call MemoField(TblName, "Footer")
            Call BooleanField(TblName, "PrintNotes")
            ' Notes Text
            Call MemoField(TblName, "Notes")

            ' Items Records
            Call NumericField(TblName, "EstimatesInvoicesID")
            Call TextField(TblName, "ItemType", 50)
            Call TextField(TblName, "ItemCode", 50)
            Call TextField(TblName, "ItemName", 50)
            Call NumericField(TblName, "Qty")
            Call NumericField(TblName, "LaborHours")
            Call CurrencyField(TblName, "SinglePrice")
            Call CurrencyField(TblName, "TotalPrice")
            Call CurrencyField(TblName, "Tax1")
            Call CurrencyField(TblName, "Tax2")
            ' The item block ends at Comments with no PartCondition.
            Call MemoField(TblName, "Comments")

            ' Created on PC
            Call TextField(TblName, "AppID", 20)
            Call BooleanField(TblName, "Upload")
            Call BooleanField(TblName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The log line names InvoicesMainAi, and it is the last table sub in this file.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

End Module
