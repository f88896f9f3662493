' Defines the columns of item catalog, make and model, live login, order deposit, order line and
' order header tables by passing each table name and its columns to modUtils helpers. Each public
' Sub follows one path: it stores the table name in a local, calls CreateTable with it, then calls
' one type-specific helper per column in a fixed order (text with an optional length, memo,
' currency, numeric, decimal, date or boolean). No Sub reads another Sub's table name or results.
' The only state they write is strPublicProcedureName, set in their error handlers. An exception
' ends the remaining calls of that one Sub and is logged, not rethrown, so the caller keeps going.
Partial Module modCheckTables
    ''' <summary>
    ''' Builds the ItemsMainFa layout, the smallest of the ItemsMain tables: unlike ItemsMainSt, Sd
    ''' and Fo it requests no brand, stock, sale window, supplier, tax or cost columns.
    ''' </summary>
    Public Sub ItemsMainFa()

        Try

            ' The name is held once in a local, so every helper call below receives the same
            ' string; renaming the table means changing only this literal.
            Dim tbl As String = "ItemsMainFa"

            ' CreateTable is called before any field helper for this name, so every column call
            ' below comes after it; moving it lower would put field calls ahead of it.
            Call modUtils.CreateTable(tbl)

            ' Calls with only two arguments leave the length to TextField's own default, whereas
            ' calls such as AppID and CustomerName pass an explicit length as the third argument.
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.TextField(tbl, "Category")

            Call modUtils.MemoField(tbl, "Notes")
            ' Money values go through CurrencyField, while counts, IDs and colors go through
            ' NumericField, so each kind of value has its own helper.
            Call modUtils.CurrencyField(tbl, "Price")

            ' The color column name carries the table's own suffix (Fa here, St and Sd in the next
            ' two tables, three suffixes in ItemsMainFo), so each catalog gets a separately named
            ' color column.
            Call modUtils.NumericField(tbl, "AppointmentsFaColor")
            Call modUtils.NumericField(tbl, "OnlineDuration")

            Call modUtils.TextField(tbl, "CurrentPricingType")

            ' AppID is given a length of 20 here, the same length LiveLogins and OrdersMain pass.
            Call modUtils.TextField(tbl, "AppID", 20)

            Call modUtils.NumericField(tbl, "CategoryID")

            Call modUtils.NumericField(tbl, "Duration")

        Catch ex As Exception
            ' strPublicProcedureName is not declared in this Sub, so this assignment overwrites a
            ' value that is shared outside it; GetCurrentMethod.Name yields "ItemsMainFa" here.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' A failure in any helper skips every later column call in this Sub; the logged text
            ' becomes, for example, "modCheckTables: ItemsMainFa: <message> " with a trailing
            ' space, and because nothing is rethrown the caller continues.
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds ItemsMainSt, which adds brand, size, three prices, a sale window, online and tax
    ''' flags, stock counts, a supplier reference, an image name and a cost to the ItemsMainFa set.
    ''' </summary>
    Public Sub ItemsMainSt()

        Try

            Dim tbl As String = "ItemsMainSt"

            Call modUtils.CreateTable(tbl)

            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.TextField(tbl, "Category")
            ' Brand and ItemSize take TextField's default length, like the other unsized text
            ' columns.
            Call modUtils.TextField(tbl, "Brand")
            Call modUtils.TextField(tbl, "ItemSize")

            Call modUtils.MemoField(tbl, "Notes")
            Call modUtils.CurrencyField(tbl, "Price")
            ' Price, NormalPrice and SalePrice are three independent currency columns; nothing in
            ' these calls relates them or selects one over another.
            Call modUtils.CurrencyField(tbl, "NormalPrice")
            Call modUtils.CurrencyField(tbl, "SalePrice")
            ' The sale window is two separate date columns, and no rule here requires SaleEndDate
            ' to fall after SaleStartDate.
            Call modUtils.DateField(tbl, "SaleStartDate")
            Call modUtils.DateField(tbl, "SaleEndDate")
            Call modUtils.BooleanField(tbl, "DisplayOnline")
            ' MinQty, Quantity, StockLevel and ReorderQty are all plain numeric columns; no
            ' relation between them is set up by these calls.
            Call modUtils.NumericField(tbl, "MinQty")
            Call modUtils.NumericField(tbl, "Quantity")
            Call modUtils.NumericField(tbl, "StockLevel")
            Call modUtils.NumericField(tbl, "ReorderQty")
            Call modUtils.NumericField(tbl, "SupplierID")
            ' ImageName goes through MemoField rather than TextField, so no length argument
            ' applies to it.
            Call modUtils.MemoField(tbl, "ImageName")
            ' On item tables Tax1 and Tax2 are boolean flags, while the OrdersItems tables store
            ' columns of the same names as currency amounts.
            Call modUtils.BooleanField(tbl, "Tax1")
            Call modUtils.BooleanField(tbl, "Tax2")
            Call modUtils.CurrencyField(tbl, "Cost")

            Call modUtils.NumericField(tbl, "AppointmentsStColor")

            Call modUtils.TextField(tbl, "AppID", 50)

            Call modUtils.NumericField(tbl, "OnlineDuration")

            Call modUtils.TextField(tbl, "CurrentPricingType")

            ' EnableOnline is added as a boolean alongside DisplayOnline above; these calls give
            ' the two flags no link to each other.
            Call modUtils.BooleanField(tbl, "EnableOnline")

            Call modUtils.TextField(tbl, "AppID", 20)

            Call modUtils.NumericField(tbl, "CategoryID")

            Call modUtils.NumericField(tbl, "Duration")


        Catch ex As Exception
            ' The name captured here is "ItemsMainSt", so a log line shows which table's setup
            ' stopped.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds ItemsMainSd, which has the ItemsMainSt columns plus two alternate part codes and a
    ''' LaborHours column.
    ''' </summary>
    Public Sub ItemsMainSd()

        Try

            Dim tbl As String = "ItemsMainSd"

            Call modUtils.CreateTable(tbl)

            Call modUtils.TextField(tbl, "ItemCode")
            ' AltPartCode1 and AltPartCode2 use the default text length, the same as ItemCode.
            Call modUtils.TextField(tbl, "AltPartCode1")
            Call modUtils.TextField(tbl, "AltPartCode2")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.TextField(tbl, "Category")
            Call modUtils.TextField(tbl, "Brand")
            Call modUtils.TextField(tbl, "ItemSize")

            Call modUtils.MemoField(tbl, "Notes")

            ' LaborHours here goes through NumericDecimalField, while the order line tables add
            ' LaborHours with NumericField and then pass it to ChangeNumericScale.
            Call modUtils.NumericDecimalField(tbl, "LaborHours")

            Call modUtils.CurrencyField(tbl, "Price")
            Call modUtils.CurrencyField(tbl, "NormalPrice")
            Call modUtils.CurrencyField(tbl, "SalePrice")
            Call modUtils.DateField(tbl, "SaleStartDate")
            Call modUtils.DateField(tbl, "SaleEndDate")
            Call modUtils.BooleanField(tbl, "DisplayOnline")
            Call modUtils.NumericField(tbl, "MinQty")
            Call modUtils.NumericField(tbl, "Quantity")
            Call modUtils.NumericField(tbl, "StockLevel")
            Call modUtils.NumericField(tbl, "ReorderQty")
            Call modUtils.NumericField(tbl, "SupplierID")
            Call modUtils.MemoField(tbl, "ImageName")
            Call modUtils.BooleanField(tbl, "Tax1")
            Call modUtils.BooleanField(tbl, "Tax2")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' The Sd color column follows the same one-per-table pattern as the Fa and St
            ' catalogs.
            Call modUtils.NumericField(tbl, "AppointmentsSdColor")

            Call modUtils.TextField(tbl, "AppID", 50)

            Call modUtils.NumericField(tbl, "OnlineDuration")

            Call modUtils.TextField(tbl, "CurrentPricingType")

            Call modUtils.BooleanField(tbl, "EnableOnline")

            Call modUtils.TextField(tbl, "AppID", 20)

            Call modUtils.NumericField(tbl, "CategoryID")

            Call modUtils.NumericField(tbl, "Duration")

        Catch ex As Exception
            ' As in the other handlers, the logged name here is "ItemsMainSd" and the exception
            ' goes no further.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub


    ''' <summary>
    ''' Builds ItemsMainFo, which places CategoryID beside Category, adds three color columns and,
    ''' unlike the other ItemsMain tables, requests no Duration column.
    ''' </summary>
    Public Sub ItemsMainFo()


        Try

            Dim tbl As String = "ItemsMainFo"

            Call modUtils.CreateTable(tbl)

            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.TextField(tbl, "Category")
            ' Category text and CategoryID number are requested next to each other in this table.
            Call modUtils.NumericField(tbl, "CategoryID")

            Call modUtils.TextField(tbl, "Brand")
            Call modUtils.TextField(tbl, "ItemSize")

            Call modUtils.MemoField(tbl, "Notes")

            Call modUtils.CurrencyField(tbl, "Price")
            Call modUtils.CurrencyField(tbl, "NormalPrice")
            Call modUtils.CurrencyField(tbl, "SalePrice")
            Call modUtils.DateField(tbl, "SaleStartDate")
            Call modUtils.DateField(tbl, "SaleEndDate")
            Call modUtils.BooleanField(tbl, "DisplayOnline")
            Call modUtils.NumericField(tbl, "MinQty")
            Call modUtils.NumericField(tbl, "Quantity")
            Call modUtils.NumericField(tbl, "StockLevel")
            Call modUtils.NumericField(tbl, "ReorderQty")
            Call modUtils.NumericField(tbl, "SupplierID")
            Call modUtils.MemoField(tbl, "ImageName")
            Call modUtils.BooleanField(tbl, "Tax1")
            Call modUtils.BooleanField(tbl, "Tax2")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' This table receives three color columns, one each for the Ss, Ba and Fo suffixes,
            ' while each other ItemsMain table receives one.
            Call modUtils.NumericField(tbl, "AppointmentsSsColor")
            Call modUtils.NumericField(tbl, "AppointmentsBaColor")
            Call modUtils.NumericField(tbl, "AppointmentsFoColor")

            Call modUtils.TextField(tbl, "AppID", 50)

            Call modUtils.NumericField(tbl, "OnlineDuration")

            Call modUtils.TextField(tbl, "CurrentPricingType")

            Call modUtils.BooleanField(tbl, "EnableOnline")

            Call modUtils.TextField(tbl, "AppID", 20)

            Call modUtils.MemoField(tbl, "ImageName")


            Call modUtils.NumericField(tbl, "CategoryID")


        Catch ex As Exception
            ' Captures "ItemsMainFo" for the log line if any of the calls above throws.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub


    ''' <summary>
    ''' Builds ItemsMakesModels with only Make, Model and AppID; no ID or numeric column is
    ''' requested by these calls.
    ''' </summary>
    Public Sub ItemsMakesModels()

        Try

            Dim tbl As String = "ItemsMakesModels"

            Call modUtils.CreateTable(tbl)

            Call modUtils.TextField(tbl, "Make")
            Call modUtils.TextField(tbl, "Model")

            ' AppID is 50 characters here, longer than the 20 passed for LiveLogins and
            ' OrdersMain.
            Call modUtils.TextField(tbl, "AppID", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub


    ''' <summary>
    ''' Builds LiveLogins, whose rows carry a numeric online customer ID, a LastPing date, a login
    ''' ID text and a machine name text.
    ''' </summary>
    Public Sub LiveLogins()

        Try

            Dim tbl As String = "LiveLogins"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OnlineCustID")
            ' LastPing is the only date column in this table, so it is the one value here that
            ' records when a login was last seen.
            Call modUtils.DateField(tbl, "LastPing")
            Call modUtils.TextField(tbl, "LoginID")
            Call modUtils.TextField(tbl, "MachineName")

            ' AppID uses the length of 20 that the ItemsMainFa and OrdersMain tables also pass.
            Call modUtils.TextField(tbl, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds OrdersDeposits, whose rows point to an order by the numeric OrderID; unlike
    ''' OrdersMain, no AppID column is requested.
    ''' </summary>
    Public Sub OrdersDeposits()

        Try

            Dim tbl As String = "OrdersDeposits"

            Call modUtils.CreateTable(tbl)

            Call modUtils.DateField(tbl, "DateTimeAdded")
            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.CurrencyField(tbl, "Amount")
            ' AppliedToBill goes through NumericField rather than BooleanField, so it is stored as
            ' a number, not as a yes/no flag.
            Call modUtils.NumericField(tbl, "AppliedToBill")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the base OrdersItems line table: each row points to an order by OrderID and carries
    ''' prices, two tax amounts, a quantity, quantities for five locations, closing fields, cost and
    ''' an ApptID.
    ''' </summary>
    Public Sub OrdersItems()

        Try

            Dim tbl As String = "OrdersItems"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            ' LaborHours is added with NumericField, and unlike in the suffixed OrdersItems tables
            ' it is never passed to ChangeNumericScale here.
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            ' Tax1 and Tax2 on line items are currency amounts, not the boolean flags used on item
            ' tables.
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            ' Loc1PartQty to Loc5PartQty give five per-location quantity columns; the Sa, Sr, Ai
            ' and Rh tables go up to Loc10, while Sd has none.
            Call modUtils.NumericField(tbl, "Loc1PartQty")
            Call modUtils.NumericField(tbl, "Loc2PartQty")
            Call modUtils.NumericField(tbl, "Loc3PartQty")
            Call modUtils.NumericField(tbl, "Loc4PartQty")
            Call modUtils.NumericField(tbl, "Loc5PartQty")
            ' OrderClosed is numeric on line items, whereas OrdersMain and OrdersMainSa use a
            ' boolean column named Closed.
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")
            ' ApptID is requested only in this line table among the OrdersItems variants set up
            ' here.
            Call modUtils.NumericField(tbl, "ApptID")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds OrdersItemsSd with the OrdersItems columns minus the location quantities and ApptID,
    ''' then changes the scale of LaborHours.
    ''' </summary>
    Public Sub OrdersItemsSd()

        Try

            Dim tbl As String = "OrdersItemsSd"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' ChangeNumericScale runs last, after NumericField has been called for LaborHours, so
            ' it always acts on a column already passed to the field helper; if any earlier call
            ' throws, the scale change is skipped.
            Call modUtils.ChangeNumericScale(tbl, "LaborHours")


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub

    ''' <summary>
    ''' Builds OrdersItemsSa, which follows OrdersItems but carries ten location quantity columns
    ''' and no ApptID.
    ''' </summary>
    Public Sub OrdersItemsSa()

        Try

            Dim tbl As String = "OrdersItemsSa"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            Call modUtils.NumericField(tbl, "Loc1PartQty")
            Call modUtils.NumericField(tbl, "Loc2PartQty")
            Call modUtils.NumericField(tbl, "Loc3PartQty")
            Call modUtils.NumericField(tbl, "Loc4PartQty")
            Call modUtils.NumericField(tbl, "Loc5PartQty")
            ' Loc6PartQty to Loc10PartQty extend the five locations of OrdersItems to ten.
            Call modUtils.NumericField(tbl, "Loc6PartQty")
            Call modUtils.NumericField(tbl, "Loc7PartQty")
            Call modUtils.NumericField(tbl, "Loc8PartQty")
            Call modUtils.NumericField(tbl, "Loc9PartQty")
            Call modUtils.NumericField(tbl, "Loc10PartQty")
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' As in OrdersItemsSd, the scale change on LaborHours comes after every column call,
            ' so it follows the NumericField call for LaborHours.
            Call modUtils.ChangeNumericScale(tbl, "LaborHours")


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds OrdersItemsSr with a column list identical to OrdersItemsSa; only the table name
    ''' differs.
    ''' </summary>
    Public Sub OrdersItemsSr()

        Try

            Dim tbl As String = "OrdersItemsSr"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            Call modUtils.NumericField(tbl, "Loc1PartQty")
            Call modUtils.NumericField(tbl, "Loc2PartQty")
            Call modUtils.NumericField(tbl, "Loc3PartQty")
            Call modUtils.NumericField(tbl, "Loc4PartQty")
            Call modUtils.NumericField(tbl, "Loc5PartQty")
            Call modUtils.NumericField(tbl, "Loc6PartQty")
            Call modUtils.NumericField(tbl, "Loc7PartQty")
            Call modUtils.NumericField(tbl, "Loc8PartQty")
            Call modUtils.NumericField(tbl, "Loc9PartQty")
            Call modUtils.NumericField(tbl, "Loc10PartQty")
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' The LaborHours scale change is again the final step, so a failure earlier in the
            ' list leaves it undone.
            Call modUtils.ChangeNumericScale(tbl, "LaborHours")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub

    ''' <summary>
    ''' Builds OrdersItemsAi, again matching OrdersItemsSa column for column, including the ten
    ''' location quantities.
    ''' </summary>
    Public Sub OrdersItemsAi()


        Try

            Dim tbl As String = "OrdersItemsAi"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            Call modUtils.NumericField(tbl, "Loc1PartQty")
            Call modUtils.NumericField(tbl, "Loc2PartQty")
            Call modUtils.NumericField(tbl, "Loc3PartQty")
            Call modUtils.NumericField(tbl, "Loc4PartQty")
            Call modUtils.NumericField(tbl, "Loc5PartQty")
            Call modUtils.NumericField(tbl, "Loc6PartQty")
            Call modUtils.NumericField(tbl, "Loc7PartQty")
            Call modUtils.NumericField(tbl, "Loc8PartQty")
            Call modUtils.NumericField(tbl, "Loc9PartQty")
            Call modUtils.NumericField(tbl, "Loc10PartQty")
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' ChangeNumericScale comes last here too, after NumericField has handled LaborHours.
            Call modUtils.ChangeNumericScale(tbl, "LaborHours")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds OrdersItemsRh, the fourth table with the OrdersItemsSa column list under its own
    ''' name.
    ''' </summary>
    Public Sub OrdersItemsRh()

        Try

            Dim tbl As String = "OrdersItemsRh"

            Call modUtils.CreateTable(tbl)

            Call modUtils.NumericField(tbl, "OrderID")
            Call modUtils.TextField(tbl, "ItemCode")
            Call modUtils.TextField(tbl, "ItemName")
            Call modUtils.TextField(tbl, "ItemType")
            Call modUtils.NumericField(tbl, "LaborHours")
            Call modUtils.CurrencyField(tbl, "SinglePrice")
            Call modUtils.CurrencyField(tbl, "TotalPrice")
            Call modUtils.MemoField(tbl, "Comments")
            Call modUtils.TextField(tbl, "PartCondition")
            Call modUtils.CurrencyField(tbl, "Tax1")
            Call modUtils.CurrencyField(tbl, "Tax2")
            Call modUtils.NumericField(tbl, "NonInventoriedPart")
            Call modUtils.NumericField(tbl, "Qty")
            Call modUtils.NumericField(tbl, "Loc1PartQty")
            Call modUtils.NumericField(tbl, "Loc2PartQty")
            Call modUtils.NumericField(tbl, "Loc3PartQty")
            Call modUtils.NumericField(tbl, "Loc4PartQty")
            Call modUtils.NumericField(tbl, "Loc5PartQty")
            Call modUtils.NumericField(tbl, "Loc6PartQty")
            Call modUtils.NumericField(tbl, "Loc7PartQty")
            Call modUtils.NumericField(tbl, "Loc8PartQty")
            Call modUtils.NumericField(tbl, "Loc9PartQty")
            Call modUtils.NumericField(tbl, "Loc10PartQty")
            Call modUtils.NumericField(tbl, "OrderClosed")
            Call modUtils.DateField(tbl, "DateClosed")
            Call modUtils.CurrencyField(tbl, "Cost")

            ' The final scale change on LaborHours matches the Sd, Sa, Sr and Ai tables.
            Call modUtils.ChangeNumericScale(tbl, "LaborHours")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub


    ''' <summary>
    ''' Builds the OrdersMain header: customer, vehicle and mileage, per-category totals, tax
    ''' totals, an overall total, repair status, an order number, redeemed loyalty points, AppID and
    ''' a QuickBooks sync flag.
    ''' </summary>
    Public Sub OrdersMain()


        Try

            Dim tbl As String = "OrdersMain"

            Call modUtils.CreateTable(tbl)

            Call modUtils.DateField(tbl, "CreationDateTime")
            Call modUtils.NumericField(tbl, "CustomerID")
            ' CustomerName gets an explicit length of 100, while CustomerLastName takes
            ' TextField's default.
            Call modUtils.TextField(tbl, "CustomerName", 100)
            Call modUtils.TextField(tbl, "CustomerLastName")
            Call modUtils.NumericField(tbl, "VehicleID")
            ' Previous and current mileage are separate numeric columns; nothing here checks that
            ' the current value is not below the previous one.
            Call modUtils.NumericField(tbl, "VehicleMileagePrevious")
            Call modUtils.NumericField(tbl, "VehicleMileageCurrent")
            Call modUtils.TextField(tbl, "YearMakeModel")
            ' The six category totals, two tax totals and TotalTotal are independent currency
            ' columns; these calls define no formula between them, so keeping TotalTotal
            ' consistent rests with whatever writes the rows.
            Call modUtils.CurrencyField(tbl, "TotalLabor")
            Call modUtils.CurrencyField(tbl, "TotalParts")
            Call modUtils.CurrencyField(tbl, "TotalSublets")
            Call modUtils.CurrencyField(tbl, "TotalJobPacks")
            Call modUtils.CurrencyField(tbl, "TotalMiscItems")
            Call modUtils.CurrencyField(tbl, "TotalFuelOil")
            ' PrintNotes is numeric here but boolean in OrdersMainSa, so the two headers store it
            ' differently.
            Call modUtils.NumericField(tbl, "PrintNotes")
            Call modUtils.MemoField(tbl, "Notes")
            Call modUtils.NumericField(tbl, "Employee1ID")
            Call modUtils.NumericField(tbl, "Employee2ID")
            ' OrderType is a memo here and a text of length 50 in OrdersMainSa.
            Call modUtils.MemoField(tbl, "OrderType")
            Call modUtils.BooleanField(tbl, "Closed")
            Call modUtils.CurrencyField(tbl, "TotalTax1")
            Call modUtils.CurrencyField(tbl, "TotalTax2")
            Call modUtils.CurrencyField(tbl, "TotalTotal")
            Call modUtils.TextField(tbl, "RepairStatus")
            Call modUtils.MemoField(tbl, "RepairStatusComments")
            ' OrderNumber is an ordinary numeric column; these calls attach no uniqueness rule to
            ' it.
            Call modUtils.NumericField(tbl, "OrderNumber")
            Call modUtils.TextField(tbl, "MiscItemName")
            Call modUtils.NumericField(tbl, "LoyaltyPointsRedeemed")

            Call modUtils.TextField(tbl, "AppID", 20)
            ' QuickBooksSynchronized is a plain boolean column; these calls do not talk to
            ' QuickBooks.
            Call modUtils.BooleanField(tbl, "QuickBooksSynchronized")


        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try


    End Sub

    ''' <summary>
    ''' Builds OrdersMainSa, which extends the OrdersMain set with TotalCost, a Removed flag, a
    ''' closed timestamp, three vehicle-handling flags and in, due and done date and time columns,
    ''' and gives most text columns an explicit length of 50.
    ''' </summary>
    Public Sub OrdersMainSa()

        Try

            Dim tbl As String = "OrdersMainSa"

            Call modUtils.CreateTable(tbl)

            Call modUtils.DateField(tbl, "CreationDateTime")
            Call modUtils.NumericField(tbl, "CustomerID")
            Call modUtils.TextField(tbl, "CustomerName", 100)
            ' CustomerLastName is sized at 50 here, while OrdersMain leaves it at TextField's
            ' default.
            Call modUtils.TextField(tbl, "CustomerLastName", 50)
            Call modUtils.NumericField(tbl, "VehicleID")

            Call modUtils.NumericField(tbl, "VehicleMileagePrevious")
            Call modUtils.NumericField(tbl, "VehicleMileageCurrent")
            Call modUtils.TextField(tbl, "YearMakeModel", 50)

            ' TotalCost appears only in this header, placed before the category totals it shares
            ' with OrdersMain.
            Call modUtils.CurrencyField(tbl, "TotalCost")

            Call modUtils.CurrencyField(tbl, "TotalLabor")
            Call modUtils.CurrencyField(tbl, "TotalParts")
            Call modUtils.CurrencyField(tbl, "TotalSublets")
            Call modUtils.CurrencyField(tbl, "TotalJobPacks")
            Call modUtils.CurrencyField(tbl, "TotalMiscItems")
            Call modUtils.CurrencyField(tbl, "TotalFuelOil")
            Call modUtils.BooleanField(tbl, "PrintNotes")
            Call modUtils.MemoField(tbl, "Notes")
            Call modUtils.NumericField(tbl, "Employee1ID")
            Call modUtils.NumericField(tbl, "Employee2ID")
            Call modUtils.TextField(tbl, "OrderType", 50)
            Call modUtils.BooleanField(tbl, "Closed")
            Call modUtils.CurrencyField(tbl, "TotalTax1")
            Call modUtils.CurrencyField(tbl, "TotalTax2")
            Call modUtils.CurrencyField(tbl, "TotalTotal")
            Call modUtils.TextField(tbl, "RepairStatus", 50)
            Call modUtils.MemoField(tbl, "RepairStatusComments")
            Call modUtils.NumericField(tbl, "OrderNumber")
            Call modUtils.TextField(tbl, "MiscItemName", 50)
            Call modUtils.NumericField(tbl, "LoyaltyPointsRedeemed")

            Call modUtils.TextField(tbl, "AppID", 20)
            Call modUtils.BooleanField(tbl, "QuickBooksSynchronized")

            ' Removed is only a boolean column; these calls delete nothing.
            Call modUtils.BooleanField(tbl, "Removed")

            ' ClosedDateTime is a date column added beside the Closed boolean, so the header
            ' records when an order was closed as well as whether it is.
            Call modUtils.DateField(tbl, "ClosedDateTime")

            ' The three vehicle-handling options are separate boolean columns, each settable on
            ' its own.
            Call modUtils.BooleanField(tbl, "VehicleGivenDirectlyToCustomer")
            Call modUtils.BooleanField(tbl, "ReturnReplacedParts")
            Call modUtils.BooleanField(tbl, "CallWhenworkComplete")
            ' Times of day go through DateField just like dates, so each time has its own
            ' date-typed column next to the matching date column.
            Call modUtils.DateField(tbl, "VehicleInDate")
            Call modUtils.DateField(tbl, "VehicleInTime")
            Call modUtils.DateField(tbl, "VehicleDueDate")
            Call modUtils.DateField(tbl, "VehicleDueTime")
            Call modUtils.DateField(tbl, "VehicledoneDate")
            Call modUtils.DateField(tbl, "VehicleDoneTime")

        Catch ex As Exception
            ' Captures "OrdersMainSa" so a failure in the long list above is logged under this
            ' table's setup.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Call modUtils.LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

End Module
