' Names the columns that each of a set of tables should carry, one table per Sub, by passing the
' table name and then each column name to type-specific helpers: text with a width, numeric,
' currency, date, boolean and memo. Every public Sub follows the same order. It first sets a local
' table-name constant, then calls CreateTable, then makes one field call per column in the listed
' order. Some Subs also call ChangeNumericScale directly after the numeric column it targets. A
' single Try wraps each Sub, so the first exception stops the remaining calls for that table only.
' LogError records it, after the failing Sub's name is written to the shared
' strPublicProcedureName variable. None of these Subs calls another, so each table can be checked
' on its own and in any order.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe

Partial Module modCheckTables

    ''' <summary>
    ''' Lists the columns of the gift-certificate definition table. Text widths are 50 except AppID
    ''' at 20, and Comments goes through MemoField with no width. CreateTable is called before any
    ''' field helper; if it throws, the catch is reached at once and no column call runs for this
    ''' table.
    ''' </summary>
    Public Sub GiftCertsMain()
        Try
            ' Every helper call below reads the table name from this one constant, so they all
            ' target the same table and a rename touches only this line.
            Const CstrTableName As String = "GiftCertsMain"
            CreateTable(CstrTableName)
            NumericField(CstrTableName, "OnlineCustID")
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "GiftCertName", 50)
            TextField(CstrTableName, "Category", 50)
            ' ExpirationAmount goes through NumericField here, while ItemsMain, ItemsMainSa and
            ' ItemsMainSr pass a column of the same name through CurrencyField, so the type
            ' differs between these tables.
            NumericField(CstrTableName, "ExpirationAmount")
            TextField(CstrTableName, "ExpirationType", 50)
            TextField(CstrTableName, "ServiceItemCode", 50)
            MemoField(CstrTableName, "Comments")
            ' Price and DollarAmount both use CurrencyField, the helper this file uses for money
            ' columns such as Cost, SalePrice and CoreCharge.
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "DollarAmount")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            ' GetCurrentMethod().Name returns the enclosing Sub's own name. A failure here
            ' therefore builds the text "modCheckTables: GiftCertsMain: " followed by the
            ' exception message and one trailing space. strPublicProcedureName is not declared in
            ' this Sub, and every catch in this file overwrites it, so afterwards it holds the
            ' name of the last Sub that failed.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The exception is logged and not rethrown, so a caller that runs several of these
            ' Subs goes on to the next table. Columns passed before the failing call have already
            ' been handed to their helpers; those after it are skipped until the next run.
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the columns of the table that ties a certificate number to its purchase and expiry
    ''' dates and to a customer ID and a ticket ID. GiftCertItemCode uses width 50, the same width
    ''' GiftCertsMain gives ItemCode.
    ''' </summary>
    Public Sub GiftCerting()
        Try
            Const CstrTableName As String = "GiftCerting"
            CreateTable(CstrTableName)
            ' DatePurchased and Expires both go through DateField; TipsMain uses DatePurchased
            ' under the same name.
            DateField(CstrTableName, "DatePurchased")
            TextField(CstrTableName, "GiftCertItemCode", 50)
            ' GiftCertNumber, CustomerID and TicketsMainID are all passed as numeric columns.
            NumericField(CstrTableName, "GiftCertNumber")
            DateField(CstrTableName, "Expires")
            NumericField(CstrTableName, "CustomerID")
            NumericField(CstrTableName, "TicketsMainID")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            ' On failure this logs "modCheckTables: GiftCerting: " plus the message; the Sub name,
            ' not the table constant, is what appears, though here both are spelled the same.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' WaitingListMain and SsResourceWaitingListMain pass identical column lists, with the same
    ''' order, types and widths, and differ only in the table name. A column added to one table
    ''' reaches the other only if both Subs are edited.
    ''' </summary>
    Public Sub WaitingListMain()
        Try
            Const CstrTableName As String = "WaitingListMain"
            CreateTable(CstrTableName)
            ' DateTimeEntered and DateTimeServiced are both date columns; the separate Serviced
            ' boolean further down is passed on its own and not derived from them here.
            DateField(CstrTableName, "DateTimeEntered")
            DateField(CstrTableName, "DateTimeServiced")
            NumericField(CstrTableName, "CustomerID")
            TextField(CstrTableName, "CustomerName", 50)
            NumericField(CstrTableName, "EmployeeRequestedID")
            NumericField(CstrTableName, "ServiceID")
            TextField(CstrTableName, "ServiceName", 50)
            ' Amount here goes through NumericField rather than CurrencyField, unlike the price
            ' columns in the item tables.
            NumericField(CstrTableName, "Amount")
            BooleanField(CstrTableName, "Serviced")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            ' The log text carries "WaitingListMain", which tells this table's failures apart from
            ' the matching SsResourceWaitingListMain Sub that has the same column list.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Same column list as WaitingListMain, kept as a separate table under its own name; keep the
    ''' two lists in step when one changes.
    ''' </summary>
    Public Sub SsResourceWaitingListMain()
        Try
            Const CstrTableName As String = "SsResourceWaitingListMain"
            CreateTable(CstrTableName)
            DateField(CstrTableName, "DateTimeEntered")
            DateField(CstrTableName, "DateTimeServiced")
            NumericField(CstrTableName, "CustomerID")
            TextField(CstrTableName, "CustomerName", 50)
            NumericField(CstrTableName, "EmployeeRequestedID")
            NumericField(CstrTableName, "ServiceID")
            TextField(CstrTableName, "ServiceName", 50)
            NumericField(CstrTableName, "Amount")
            BooleanField(CstrTableName, "Serviced")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            ' A failure logs "modCheckTables: SsResourceWaitingListMain: " plus the message.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Shorter cousin of the waiting-list tables: it uses DateTimeArrived where they use
    ''' DateTimeEntered, and EmployeeID where they use EmployeeRequestedID. It has no ServiceName,
    ''' Amount or Serviced column.
    ''' </summary>
    Public Sub WaitingListInService()
        Try
            Const CstrTableName As String = "WaitingListInService"
            CreateTable(CstrTableName)
            DateField(CstrTableName, "DateTimeArrived")
            DateField(CstrTableName, "DateTimeServiced")
            NumericField(CstrTableName, "CustomerID")
            TextField(CstrTableName, "CustomerName", 50)
            NumericField(CstrTableName, "EmployeeID")
            NumericField(CstrTableName, "ServiceID")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Lists a tips table keyed to a ticket, an employee and a customer, with one numeric Amount
    ''' column that also gets a scale change.
    ''' </summary>
    Public Sub TipsMain()
        Try
            Const CstrTableName As String = "TipsMain"
            CreateTable(CstrTableName)
            DateField(CstrTableName, "DatePurchased")
            NumericField(CstrTableName, "TicketsMainID")
            NumericField(CstrTableName, "EmployeeID")
            NumericField(CstrTableName, "CustomerID")
            NumericField(CstrTableName, "Amount")
            ' ChangeNumericScale comes directly after NumericField for the same Amount column, so
            ' it acts on the column just passed. If NumericField throws, the Try skips the scale
            ' call as well as AppID.
            ChangeNumericScale(CstrTableName, "Amount")
            TextField(CstrTableName, "AppID", 20)

        Catch ex As Exception
            ' The name logged on failure is "TipsMain", whether the exception came from the field
            ' call or from the scale change.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Largest item table in this file. Its first eleven columns follow GiftCertsMain's set, with
    ''' ItemName in place of GiftCertName and numeric ServiceProductCode in place of text
    ''' ServiceItemCode. After them come pricing, stock, supplier, tax, per-location stock and
    ''' online-upload columns.
    ''' </summary>
    Public Sub ItemsMain()
        Try
            Const CstrTableName As String = "ItemsMain"
            CreateTable(CstrTableName)
            NumericField(CstrTableName, "OnlineCustID")
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemName", 50)
            TextField(CstrTableName, "Category", 50)
            CurrencyField(CstrTableName, "ExpirationAmount")
            TextField(CstrTableName, "ExpirationType", 50)
            NumericField(CstrTableName, "ServiceProductCode")
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "DollarAmount")
            TextField(CstrTableName, "AppID", 20)
            TextField(CstrTableName, "OnlineCustID", 50)
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Brand", 50)
            TextField(CstrTableName, "Category", 50)
            TextField(CstrTableName, "SubCategory", 50)
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "NormalPrice")
            CurrencyField(CstrTableName, "SalePrice")
            DateField(CstrTableName, "SaleStartDate")
            DateField(CstrTableName, "SaleEndDate")
            ' SaleStartDate, SaleEndDate and DisplayOnline are all passed through DateField here,
            ' and ItemsMainSa and ItemsMainSr do the same.
            DateField(CstrTableName, "DisplayOnline")
            NumericField(CstrTableName, "MinQty")
            ' Five numbered markup price columns, each a currency column. ItemsMainSa and
            ' ItemsMainSr add five numeric Markup percentage columns at the end of their lists.
            CurrencyField(CstrTableName, "MarkUp1Price")
            CurrencyField(CstrTableName, "MarkUp2Price")
            CurrencyField(CstrTableName, "MarkUp3Price")
            CurrencyField(CstrTableName, "MarkUp4Price")
            CurrencyField(CstrTableName, "MarkUp5Price")
            NumericField(CstrTableName, "Quantity")
            NumericField(CstrTableName, "StockLevel")
            NumericField(CstrTableName, "ReorderQty")
            MemoField(CstrTableName, "VendorID")
            NumericField(CstrTableName, "SupplierID")
            MemoField(CstrTableName, "ImageName")
            TextField(CstrTableName, "AppliesToMake", 50)
            ' Tax1 and Tax2 are boolean columns, also passed in this order by PartsMainRs,
            ' ItemsMainSalon, ItemsMainSa and ItemsMainSr.
            BooleanField(CstrTableName, "Tax1")
            BooleanField(CstrTableName, "Tax2")
            CurrencyField(CstrTableName, "CoreCharge")
            ' Five location groups follow, each with a shelf, a quantity on hand and a quantity
            ' back-ordered. The shelf helper varies by location here: memo for location 1, text
            ' width 50 for location 3, numeric for locations 2, 4 and 5. ItemsMainSa and
            ' ItemsMainSr use text width 50 for all ten of their shelves.
            MemoField(CstrTableName, "Loc1Shelf")
            NumericField(CstrTableName, "Loc1QtyOnHand")
            NumericField(CstrTableName, "Loc1QtyBackOrdered")
            NumericField(CstrTableName, "Loc2Shelf")
            NumericField(CstrTableName, "Loc2QtyOnHand")
            NumericField(CstrTableName, "Loc2QtyBackOrdered")
            TextField(CstrTableName, "Loc3Shelf", 50)
            NumericField(CstrTableName, "Loc3QtyOnHand")
            NumericField(CstrTableName, "Loc3QtyBackOrdered")
            NumericField(CstrTableName, "Loc4Shelf")
            NumericField(CstrTableName, "Loc4QtyOnHand")
            NumericField(CstrTableName, "Loc4QtyBackOrdered")
            NumericField(CstrTableName, "Loc5Shelf")
            NumericField(CstrTableName, "Loc5QtyOnHand")
            NumericField(CstrTableName, "Loc5QtyBackOrdered")
            ' TotalQtyOhv, TotalQtyBo and TotalBackOrdered are passed as plain numeric columns;
            ' nothing in this Sub computes them from the per-location quantities.
            NumericField(CstrTableName, "TotalQtyOhv")
            NumericField(CstrTableName, "TotalQtyBo")
            NumericField(CstrTableName, "TotalBackOrdered")
            NumericField(CstrTableName, "LastPurchaseDate")
            CurrencyField(CstrTableName, "Cost")
            MemoField(CstrTableName, "Notes")
            NumericField(CstrTableName, "EstimatedLaborHours")
            ' AppointmentsSsColor is numeric; ItemsMainSa and ItemsMainSr pass AppointmentsSaColor
            ' in this position instead.
            NumericField(CstrTableName, "AppointmentsSsColor")
            TextField(CstrTableName, "AppID", 20)
            NumericField(CstrTableName, "OnlineDuration")
            ' Upload and Uploaded are passed as a boolean pair, in the same order as in
            ' CustomerItems, ItemsMainSa and ItemsMainSr.
            BooleanField(CstrTableName, "Upload")
            BooleanField(CstrTableName, "Uploaded")

        Catch ex As Exception
            ' A failure logs "modCheckTables: ItemsMain: " plus the message. With about seventy
            ' field calls in one Try, a single early failure leaves every later column in this
            ' list unreached.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Extends the ItemsMain list with four more supplier IDs, ten location groups that all have
    ''' text shelves, a scale change on EstimatedLaborHours, CategoryID and five markup percentages.
    ''' It has no AppID call after the appointment colour.
    ''' </summary>
    Public Sub ItemsMainSa()
        Try
            Const CstrTableName As String = "ItemsMainSa"
            CreateTable(CstrTableName)
            NumericField(CstrTableName, "OnlineCustID")
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemName", 50)
            TextField(CstrTableName, "Category", 50)
            CurrencyField(CstrTableName, "ExpirationAmount")
            TextField(CstrTableName, "ExpirationType", 50)
            NumericField(CstrTableName, "ServiceProductCode")
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "DollarAmount")
            TextField(CstrTableName, "AppID", 20)
            TextField(CstrTableName, "OnlineCustID", 50)
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Brand", 50)
            TextField(CstrTableName, "Category", 50)
            TextField(CstrTableName, "SubCategory", 50)
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "NormalPrice")
            CurrencyField(CstrTableName, "SalePrice")
            DateField(CstrTableName, "SaleStartDate")
            DateField(CstrTableName, "SaleEndDate")
            DateField(CstrTableName, "DisplayOnline")
            NumericField(CstrTableName, "MinQty")
            CurrencyField(CstrTableName, "MarkUp1Price")
            CurrencyField(CstrTableName, "MarkUp2Price")
            CurrencyField(CstrTableName, "MarkUp3Price")
            CurrencyField(CstrTableName, "MarkUp4Price")
            CurrencyField(CstrTableName, "MarkUp5Price")
            NumericField(CstrTableName, "Quantity")
            NumericField(CstrTableName, "StockLevel")
            NumericField(CstrTableName, "ReorderQty")
            MemoField(CstrTableName, "VendorID")
            NumericField(CstrTableName, "SupplierID")
            ' SupplierID2 through SupplierID5 are numeric columns beside SupplierID, while
            ' VendorID above goes through MemoField.
            NumericField(CstrTableName, "SupplierID2")
            NumericField(CstrTableName, "SupplierID3")
            NumericField(CstrTableName, "SupplierID4")
            NumericField(CstrTableName, "SupplierID5")
            MemoField(CstrTableName, "ImageName")
            TextField(CstrTableName, "AppliesToMake", 50)
            BooleanField(CstrTableName, "Tax1")
            BooleanField(CstrTableName, "Tax2")
            CurrencyField(CstrTableName, "CoreCharge")
            ' Ten location groups, each passed in the order shelf (text, 50), quantity on hand,
            ' quantity back-ordered; ItemsMainSr repeats exactly this block.
            TextField(CstrTableName, "Loc1Shelf", 50)
            NumericField(CstrTableName, "Loc1QtyOnHand")
            NumericField(CstrTableName, "Loc1QtyBackOrdered")
            TextField(CstrTableName, "Loc2Shelf", 50)
            NumericField(CstrTableName, "Loc2QtyOnHand")
            NumericField(CstrTableName, "Loc2QtyBackOrdered")
            TextField(CstrTableName, "Loc3Shelf", 50)
            NumericField(CstrTableName, "Loc3QtyOnHand")
            NumericField(CstrTableName, "Loc3QtyBackOrdered")
            TextField(CstrTableName, "Loc4Shelf", 50)
            NumericField(CstrTableName, "Loc4QtyOnHand")
            NumericField(CstrTableName, "Loc4QtyBackOrdered")
            TextField(CstrTableName, "Loc5Shelf", 50)
            NumericField(CstrTableName, "Loc5QtyOnHand")
            NumericField(CstrTableName, "Loc5QtyBackOrdered")
            TextField(CstrTableName, "Loc6Shelf", 50)
            NumericField(CstrTableName, "Loc6QtyOnHand")
            NumericField(CstrTableName, "Loc6QtyBackOrdered")
            TextField(CstrTableName, "Loc7Shelf", 50)
            NumericField(CstrTableName, "Loc7QtyOnHand")
            NumericField(CstrTableName, "Loc7QtyBackOrdered")
            TextField(CstrTableName, "Loc8Shelf", 50)
            NumericField(CstrTableName, "Loc8QtyOnHand")
            NumericField(CstrTableName, "Loc8QtyBackOrdered")
            TextField(CstrTableName, "Loc9Shelf", 50)
            NumericField(CstrTableName, "Loc9QtyOnHand")
            NumericField(CstrTableName, "Loc9QtyBackOrdered")
            TextField(CstrTableName, "Loc10Shelf", 50)
            NumericField(CstrTableName, "Loc10QtyOnHand")
            NumericField(CstrTableName, "Loc10QtyBackOrdered")
            NumericField(CstrTableName, "TotalQtyOhv")
            NumericField(CstrTableName, "TotalQtyBo")
            NumericField(CstrTableName, "TotalBackOrdered")
            NumericField(CstrTableName, "LastPurchaseDate")
            CurrencyField(CstrTableName, "Cost")
            MemoField(CstrTableName, "Notes")
            NumericField(CstrTableName, "EstimatedLaborHours")
            ' The scale change follows NumericField for EstimatedLaborHours, so it targets the
            ' column just passed and is skipped if that call throws.
            ChangeNumericScale(CstrTableName, "EstimatedLaborHours")
            NumericField(CstrTableName, "AppointmentsSaColor")
            NumericField(CstrTableName, "OnlineDuration")
            BooleanField(CstrTableName, "Upload")
            BooleanField(CstrTableName, "Uploaded")
            ' CategoryID is numeric here, as in ItemsMainSr, ItemsMainSalon and ItemsMainAp.
            NumericField(CstrTableName, "CategoryID")
            NumericField(CstrTableName, "Markup1Percentage")
            NumericField(CstrTableName, "Markup2Percentage")
            NumericField(CstrTableName, "Markup3Percentage")
            NumericField(CstrTableName, "Markup4Percentage")
            NumericField(CstrTableName, "Markup5Percentage")

        Catch ex As Exception
            ' A failure logs "modCheckTables: ItemsMainSa: " plus the message.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Passes the same column list as ItemsMainSa, with the same order, types, widths and scale
    ''' change, and differs only in the table name, so edits to one list need the same edit here.
    ''' </summary>
    Public Sub ItemsMainSr()
        Try
            Const CstrTableName As String = "ItemsMainSr"
            CreateTable(CstrTableName)
            NumericField(CstrTableName, "OnlineCustID")
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemName", 50)
            TextField(CstrTableName, "Category", 50)
            CurrencyField(CstrTableName, "ExpirationAmount")
            TextField(CstrTableName, "ExpirationType", 50)
            NumericField(CstrTableName, "ServiceProductCode")
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "DollarAmount")
            TextField(CstrTableName, "AppID", 20)
            TextField(CstrTableName, "OnlineCustID", 50)
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Brand", 50)
            TextField(CstrTableName, "Category", 50)
            TextField(CstrTableName, "SubCategory", 50)
            MemoField(CstrTableName, "Comments")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "NormalPrice")
            CurrencyField(CstrTableName, "SalePrice")
            DateField(CstrTableName, "SaleStartDate")
            DateField(CstrTableName, "SaleEndDate")
            DateField(CstrTableName, "DisplayOnline")
            NumericField(CstrTableName, "MinQty")
            CurrencyField(CstrTableName, "MarkUp1Price")
            CurrencyField(CstrTableName, "MarkUp2Price")
            CurrencyField(CstrTableName, "MarkUp3Price")
            CurrencyField(CstrTableName, "MarkUp4Price")
            CurrencyField(CstrTableName, "MarkUp5Price")
            NumericField(CstrTableName, "Quantity")
            NumericField(CstrTableName, "StockLevel")
            NumericField(CstrTableName, "ReorderQty")
            MemoField(CstrTableName, "VendorID")
            NumericField(CstrTableName, "SupplierID")
            NumericField(CstrTableName, "SupplierID2")
            NumericField(CstrTableName, "SupplierID3")
            NumericField(CstrTableName, "SupplierID4")
            NumericField(CstrTableName, "SupplierID5")
            MemoField(CstrTableName, "ImageName")
            TextField(CstrTableName, "AppliesToMake", 50)
            BooleanField(CstrTableName, "Tax1")
            BooleanField(CstrTableName, "Tax2")
            CurrencyField(CstrTableName, "CoreCharge")
            TextField(CstrTableName, "Loc1Shelf", 50)
            NumericField(CstrTableName, "Loc1QtyOnHand")
            NumericField(CstrTableName, "Loc1QtyBackOrdered")
            TextField(CstrTableName, "Loc2Shelf", 50)
            NumericField(CstrTableName, "Loc2QtyOnHand")
            NumericField(CstrTableName, "Loc2QtyBackOrdered")
            TextField(CstrTableName, "Loc3Shelf", 50)
            NumericField(CstrTableName, "Loc3QtyOnHand")
            NumericField(CstrTableName, "Loc3QtyBackOrdered")
            TextField(CstrTableName, "Loc4Shelf", 50)
            NumericField(CstrTableName, "Loc4QtyOnHand")
            NumericField(CstrTableName, "Loc4QtyBackOrdered")
            TextField(CstrTableName, "Loc5Shelf", 50)
            NumericField(CstrTableName, "Loc5QtyOnHand")
            NumericField(CstrTableName, "Loc5QtyBackOrdered")
            TextField(CstrTableName, "Loc6Shelf", 50)
            NumericField(CstrTableName, "Loc6QtyOnHand")
            NumericField(CstrTableName, "Loc6QtyBackOrdered")
            TextField(CstrTableName, "Loc7Shelf", 50)
            NumericField(CstrTableName, "Loc7QtyOnHand")
            NumericField(CstrTableName, "Loc7QtyBackOrdered")
            TextField(CstrTableName, "Loc8Shelf", 50)
            NumericField(CstrTableName, "Loc8QtyOnHand")
            NumericField(CstrTableName, "Loc8QtyBackOrdered")
            TextField(CstrTableName, "Loc9Shelf", 50)
            NumericField(CstrTableName, "Loc9QtyOnHand")
            NumericField(CstrTableName, "Loc9QtyBackOrdered")
            TextField(CstrTableName, "Loc10Shelf", 50)
            NumericField(CstrTableName, "Loc10QtyOnHand")
            NumericField(CstrTableName, "Loc10QtyBackOrdered")
            NumericField(CstrTableName, "TotalQtyOhv")
            NumericField(CstrTableName, "TotalQtyBo")
            NumericField(CstrTableName, "TotalBackOrdered")
            NumericField(CstrTableName, "LastPurchaseDate")
            CurrencyField(CstrTableName, "Cost")
            MemoField(CstrTableName, "Notes")
            NumericField(CstrTableName, "EstimatedLaborHours")
            ' Same scale change as in ItemsMainSa, also placed right after the numeric
            ' EstimatedLaborHours call it targets.
            ChangeNumericScale(CstrTableName, "EstimatedLaborHours")
            NumericField(CstrTableName, "AppointmentsSaColor")
            NumericField(CstrTableName, "OnlineDuration")
            BooleanField(CstrTableName, "Upload")
            BooleanField(CstrTableName, "Uploaded")
            NumericField(CstrTableName, "CategoryID")
            NumericField(CstrTableName, "Markup1Percentage")
            NumericField(CstrTableName, "Markup2Percentage")
            NumericField(CstrTableName, "Markup3Percentage")
            NumericField(CstrTableName, "Markup4Percentage")
            NumericField(CstrTableName, "Markup5Percentage")

        Catch ex As Exception
            ' A failure logs "modCheckTables: ItemsMainSr: " plus the message, which separates it
            ' from the identically shaped ItemsMainSa.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Lists a parts table with code, name, category, brand, two price columns plus Cost, stock
    ''' counts, a supplier and tax flags. It has no AppID, Upload or Uploaded column.
    ''' </summary>
    Public Sub PartsMainRs()
        Try
            Const CstrTableName As String = "PartsMainRs"
            CreateTable(CstrTableName)
            TextField(CstrTableName, "PartCode", 50)
            TextField(CstrTableName, "PartName", 50)
            TextField(CstrTableName, "Category", 50)
            TextField(CstrTableName, "SubCategory", 50)
            TextField(CstrTableName, "Brand", 50)
            CurrencyField(CstrTableName, "RetailPrice")
            CurrencyField(CstrTableName, "UnitCost")
            TextField(CstrTableName, "Code", 50)
            TextField(CstrTableName, "Alternate", 50)
            ' Line is given width 10, the narrowest text width in this file; the other widths are
            ' 50 and 20.
            TextField(CstrTableName, "Line", 10)
            NumericField(CstrTableName, "MinQty")
            NumericField(CstrTableName, "Quantity")
            NumericField(CstrTableName, "StockLevel")
            NumericField(CstrTableName, "ReorderQty")
            ' A single SupplierID column, unlike the five supplier IDs of ItemsMainSa and
            ' ItemsMainSr.
            NumericField(CstrTableName, "SupplierID")
            MemoField(CstrTableName, "ImageName")
            BooleanField(CstrTableName, "Tax1")
            BooleanField(CstrTableName, "Tax2")
            NumericField(CstrTableName, "TotalQtyBo")
            NumericField(CstrTableName, "TotalBackOrdered")
            NumericField(CstrTableName, "LastPurchaseDate")
            CurrencyField(CstrTableName, "Cost")
            MemoField(CstrTableName, "Notes")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Lists a customer-owned item table: a numeric CustomerID, text columns for type, make, model,
    ''' combined make-model and serial number, plus notes and upload flags.
    ''' </summary>
    Public Sub CustomerItems()
        Try
            Const CstrTableName As String = "CustomerItems"
            CreateTable(CstrTableName)
            NumericField(CstrTableName, "CustomerID")
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Make", 50)
            TextField(CstrTableName, "Model", 50)
            TextField(CstrTableName, "MakeModel", 50)
            TextField(CstrTableName, "SerialNumber", 50)
            ' Four numbered general-purpose text columns, each width 50, with no type beyond text
            ' given here.
            TextField(CstrTableName, "ExtraField1", 50)
            TextField(CstrTableName, "ExtraField2", 50)
            TextField(CstrTableName, "ExtraField3", 50)
            TextField(CstrTableName, "ExtraField4", 50)
            MemoField(CstrTableName, "Notes")
            TextField(CstrTableName, "AppID", 20)
            BooleanField(CstrTableName, "Upload")
            BooleanField(CstrTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' A failure logs "modCheckTables: CustomerItems: " plus the message.
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Lists an item table with size, pricing, sale dates, stock and tax columns. It has three
    ''' numeric appointment colour columns, an online duration, a pricing-type text column, an
    ''' EnableOnline flag, CategoryID and Duration.
    ''' </summary>
    Public Sub ItemsMainSalon()
        Try
            Const CstrTableName As String = "ItemsMainSalon"
            CreateTable(CstrTableName)
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemName", 50)
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Category", 50)
            TextField(CstrTableName, "Brand", 50)
            TextField(CstrTableName, "ItemSize", 50)
            MemoField(CstrTableName, "Notes")
            CurrencyField(CstrTableName, "Price")
            CurrencyField(CstrTableName, "NormalPrice")
            CurrencyField(CstrTableName, "SalePrice")
            DateField(CstrTableName, "SaleStartDate")
            DateField(CstrTableName, "SaleEndDate")
            ' DisplayOnline goes through BooleanField here, while the ItemsMain family passes it
            ' through DateField.
            BooleanField(CstrTableName, "DisplayOnline")
            NumericField(CstrTableName, "MinQty")
            NumericField(CstrTableName, "Quantity")
            NumericField(CstrTableName, "StockLevel")
            NumericField(CstrTableName, "ReorderQty")
            NumericField(CstrTableName, "SupplierID")
            MemoField(CstrTableName, "ImageName")
            BooleanField(CstrTableName, "Tax1")
            BooleanField(CstrTableName, "Tax2")
            CurrencyField(CstrTableName, "Cost")
            ' AppointmentsSsColor, AppointmentsBaColor and AppointmentsFoColor are three separate
            ' numeric colour columns on one item.
            NumericField(CstrTableName, "AppointmentsSsColor")
            NumericField(CstrTableName, "AppointmentsBaColor")
            NumericField(CstrTableName, "AppointmentsFoColor")
            TextField(CstrTableName, "AppID", 50)
            NumericField(CstrTableName, "OnlineDuration")
            ' CurrentPricingType is text width 50, the same width ItemsMainAp gives it.
            TextField(CstrTableName, "CurrentPricingType", 50)
            BooleanField(CstrTableName, "EnableOnline")
            TextField(CstrTableName, "AppID", 20)
            NumericField(CstrTableName, "CategoryID")
            NumericField(CstrTableName, "Duration")

        Catch ex As Exception
            ' A failure logs "modCheckTables: ItemsMainSalon: " plus the message.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Smallest item list: code, name, type, category, notes, price, one colour column and the same
    ''' duration, pricing-type, AppID and CategoryID columns as ItemsMainSalon.
    ''' </summary>
    Public Sub ItemsMainAp()
        Try
            Const CstrTableName As String = "ItemsMainAp"
            CreateTable(CstrTableName)
            TextField(CstrTableName, "ItemCode", 50)
            TextField(CstrTableName, "ItemName", 50)
            TextField(CstrTableName, "ItemType", 50)
            TextField(CstrTableName, "Category", 50)
            MemoField(CstrTableName, "Notes")
            CurrencyField(CstrTableName, "Price")
            ' AppointmentsApColor is the single numeric colour column here, where ItemsMainSalon
            ' has three.
            NumericField(CstrTableName, "AppointmentsApColor")
            NumericField(CstrTableName, "OnlineDuration")
            TextField(CstrTableName, "CurrentPricingType", 50)
            TextField(CstrTableName, "AppID", 20)
            NumericField(CstrTableName, "CategoryID")
            NumericField(CstrTableName, "Duration")
        Catch ex As Exception
            ' A failure logs "modCheckTables: ItemsMainAp: " plus the message, and the caller
            ' carries on as with every other table.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            Call LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


End Module
