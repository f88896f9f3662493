' Declares a fixed set of tables and their columns, with one parameterless Sub per table, covering
' receivables payments, sales, sales tickets, appointments and security settings. Every Sub
' follows the same path: it puts the table name in a local, calls CreateTable with it, then calls
' one field helper per column (DateField, NumericField, CurrencyField, TextField with a number,
' MemoField or BooleanField). A few numeric columns are followed by ChangeNumericScale. The only
' state the Subs share is strPublicProcedureName, which each one writes only when it catches an
' exception. Exceptions from CreateTable and the field helpers are caught inside each Sub, so a
' failure skips the rest of that table's columns but not other tables.
Partial Module modCheckTables
    ''' <summary>
    ''' Requests the base payments table. The Fo, Ss and St variants below pass the same fourteen
    ''' column names with ReferenceNumber moved before Memo, so a column added here is not added to
    ''' them and must be copied by hand.
    ''' </summary>
    Public Sub ReceivablesPayments()
        Try
            ' The name is held in one local so CreateTable and every field call below target the
            ' same table. Renaming the table means changing only this string.
            Dim strTable As String = "ReceivablesPayments"
            ' CreateTable is called before any column helper. If it throws, control jumps straight
            ' to the Catch and no column call for this table runs.
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            ' QuickBooksSynchronized goes through NumericField in every payments table, while the
            ' sales ticket main tables pass the same column name to BooleanField, so code reading
            ' it must use the type of the table at hand.
            NumericField(strTable, "QuickBooksSynchronized")
            ' Every text column in the payments tables passes 50 as the TextField number.
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
            ' RefNumber and ReferenceNumber are passed as two distinct column names, so both are
            ' requested for every payments table.
            TextField(strTable, "ReferenceNumber", 50)
        Catch ex As Exception
            ' GetCurrentMethod runs inside this Sub, so Name is the Sub's own name, here
            ' "ReceivablesPayments". It is stored in strPublicProcedureName, a variable declared
            ' outside these Subs, which the next Sub that fails overwrites.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' For example this builds "modCheckTables: ReceivablesPayments: " followed by the
            ' exception text and a trailing space. Only ex.Message is passed, not the stack trace
            ' or inner exceptions.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Takes the base payments columns plus TotalInvoiceAmount and ReceivablesMainID, and adds a
    ''' ChangeNumericScale step for CustomerID.
    ''' </summary>
    Public Sub ReceivablesPaymentsSa()
        Try
            Dim strTable As String = "ReceivablesPaymentsSa"
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            ' ChangeNumericScale comes right after the NumericField call for the same column.
            ' Every use in this module keeps that order, so move the pair together.
            ChangeNumericScale(strTable, "CustomerID")
            ' TotalInvoiceAmount is requested by this payments table only.
            CurrencyField(strTable, "TotalInvoiceAmount")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            NumericField(strTable, "QuickBooksSynchronized")
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            TextField(strTable, "ReferenceNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
            ' ReceivablesMainID is requested by the Sa and Sd payments tables only.
            NumericField(strTable, "ReceivablesMainID")
        Catch ex As Exception
            ' Here Name is "ReceivablesPaymentsSa". That lets a log line tell which of the
            ' near-identical payments Subs failed.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same calls as ReceivablesPaymentsSa, including the CustomerID scale step, but without
    ''' TotalInvoiceAmount.
    ''' </summary>
    Public Sub ReceivablesPaymentsSd()
        Try
            Dim strTable As String = "ReceivablesPaymentsSd"
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            ' As in the Sa table, the scale step follows CustomerID's NumericField call.
            ChangeNumericScale(strTable, "CustomerID")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            NumericField(strTable, "QuickBooksSynchronized")
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            TextField(strTable, "ReferenceNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
            NumericField(strTable, "ReceivablesMainID")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests the same fourteen columns as the base table, with ReferenceNumber listed before
    ''' Memo. The Ss and St bodies below are identical apart from the table name.
    ''' </summary>
    Public Sub ReceivablesPaymentsFo()
        Try
            Dim strTable As String = "ReceivablesPaymentsFo"
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            NumericField(strTable, "QuickBooksSynchronized")
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            TextField(strTable, "ReferenceNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Identical column calls to ReceivablesPaymentsFo; only the table name differs.
    ''' </summary>
    Public Sub ReceivablesPaymentsSs()
        Try
            Dim strTable As String = "ReceivablesPaymentsSs"
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            NumericField(strTable, "QuickBooksSynchronized")
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            TextField(strTable, "ReferenceNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Identical column calls to ReceivablesPaymentsFo and ReceivablesPaymentsSs; only the table
    ''' name differs.
    ''' </summary>
    Public Sub ReceivablesPaymentsSt()
        Try
            Dim strTable As String = "ReceivablesPaymentsSt"
            CreateTable(strTable)

            DateField(strTable, "PaymentDate")
            DateField(strTable, "SaleDate")
            NumericField(strTable, "OrderID")
            NumericField(strTable, "CustomerID")
            CurrencyField(strTable, "AmountPaid")
            CurrencyField(strTable, "AmountOwed")
            NumericField(strTable, "PartialPaymentNumber")
            NumericField(strTable, "QuickBooksSynchronized")
            TextField(strTable, "PaymentMethod", 50)
            TextField(strTable, "RefNumber", 50)
            TextField(strTable, "ReferenceNumber", 50)
            MemoField(strTable, "Memo")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests the line-item table for sales, keyed back to a sale through SalesID. It passes Qty
    ''' and LaborHours to NumericField and every money amount to CurrencyField.
    ''' </summary>
    Public Sub SalesItems()
        Try
            Dim strTable As String = "SalesItems"
            CreateTable(strTable)

            NumericField(strTable, "SalesID")
            TextField(strTable, "ItemType", 50)
            TextField(strTable, "ItemCode", 50)
            TextField(strTable, "ItemName", 50)
            NumericField(strTable, "Qty")
            ' Both per-unit and total cost and price are requested as separate columns; nothing
            ' here derives one from the other.
            CurrencyField(strTable, "SingleCost")
            CurrencyField(strTable, "SinglePrice")
            CurrencyField(strTable, "TotalCost")
            CurrencyField(strTable, "TotalPrice")
            CurrencyField(strTable, "Tax1")
            CurrencyField(strTable, "Tax2")
            NumericField(strTable, "LaborHours")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests the sale header table. It holds customer, order, two employee and vehicle IDs, tax
    ''' and total amounts, a per-method payment breakdown, profit figures and two commission
    ''' columns.
    ''' </summary>
    Public Sub SalesMain()
        Try
            Dim strTable As String = "SalesMain"
            CreateTable(strTable)

            DateField(strTable, "DateOfSale")
            NumericField(strTable, "CustomerID")
            NumericField(strTable, "OrderID")
            ' Two employee ID columns are requested, each paired with its own commission column
            ' further down.
            NumericField(strTable, "EmployeeID1")
            NumericField(strTable, "EmployeeID2")
            NumericField(strTable, "VehicleID")
            NumericField(strTable, "TotalLaborHours")
            CurrencyField(strTable, "TotalCost")
            TextField(strTable, "PaymentType", 50)
            CurrencyField(strTable, "TotalTax1")
            CurrencyField(strTable, "TotalTax2")
            CurrencyField(strTable, "TotalAmount")
            CurrencyField(strTable, "TotalAmountWithTax")
            ' Card, cash and check amounts are requested as separate currency columns. No check
            ' that they add up to TotalAmountWithTax is made here.
            TextField(strTable, "CreditCardType", 50)
            CurrencyField(strTable, "CreditCardAmount")
            CurrencyField(strTable, "CashAmount")
            CurrencyField(strTable, "CheckAmount")
            CurrencyField(strTable, "GrossProfit")
            CurrencyField(strTable, "NetProfit")
            TextField(strTable, "OrderType", 50)
            ' AppID uses 50 here, while the sales ticket main tables pass 20 for their AppID.
            TextField(strTable, "AppID", 50)
            MemoField(strTable, "Comments")
            NumericField(strTable, "Employee1Commission")
            ' Each commission column gets NumericField followed immediately by ChangeNumericScale,
            ' the same pairing used for CustomerID in two payments tables.
            ChangeNumericScale(strTable, "Employee1Commission")
            NumericField(strTable, "Employee2Commission")
            ChangeNumericScale(strTable, "Employee2Commission")
            BooleanField(strTable, "Upload")
            BooleanField(strTable, "Uploaded")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


    ''' <summary>
    ''' Requests the salon ticket item table, whose rows point to a ticket header through
    ''' SalesTicketsMainID. The St and Fo item tables below take identical calls apart from the
    ''' name.
    ''' </summary>
    Public Sub SalesTicketsItemsSalon()
        Try
            Dim strTable As String = "SalesTicketsItemsSalon"
            CreateTable(strTable)
            ' Unlike every other Sub here, no blank line separates CreateTable from the column
            ' calls; the order is the same.
            NumericField(strTable, "SalesTicketsMainID")
            TextField(strTable, "ItemCode", 50)
            TextField(strTable, "ItemName", 50)
            TextField(strTable, "ItemType", 50)
            CurrencyField(strTable, "SinglePrice")
            CurrencyField(strTable, "TotalPrice")
            MemoField(strTable, "Comments")
            CurrencyField(strTable, "Tax1")
            CurrencyField(strTable, "Tax2")
            NumericField(strTable, "Qty")
            CurrencyField(strTable, "Cost")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Requests the salon ticket header table. The Fo header matches it call for call, and the St
    ''' header adds only BedID.
    ''' </summary>
    Public Sub SalesTicketsMainSalon()
        Try
            Dim strTable As String = "SalesTicketsMainSalon"
            CreateTable(strTable)
            DateField(strTable, "CreationDateTime")
            NumericField(strTable, "CustomerID")
            TextField(strTable, "CustomerName", 50)
            TextField(strTable, "CustomerLastName", 50)
            CurrencyField(strTable, "TotalProducts")
            CurrencyField(strTable, "TotalServices")
            CurrencyField(strTable, "TotalCost")
            NumericField(strTable, "Employee1ID")
            NumericField(strTable, "Employee2ID")
            TextField(strTable, "OrderType", 50)
            ' Closed and ClosedDateTime are requested as separate columns, a flag and a date.
            BooleanField(strTable, "Closed")
            DateField(strTable, "ClosedDateTime")
            CurrencyField(strTable, "TotalTax1")
            CurrencyField(strTable, "TotalTax2")
            CurrencyField(strTable, "TotalTotal")
            NumericField(strTable, "OrderNumber")
            NumericField(strTable, "LoyaltyPointsRedeemed")
            ' Removed and VoidOrder are two separate BooleanField columns on each ticket header.
            BooleanField(strTable, "Removed")
            TextField(strTable, "AppID", 20)
            BooleanField(strTable, "VoidOrder")
            ' In the ticket header tables QuickBooksSynchronized is passed to BooleanField, not
            ' NumericField as in the payments tables.
            BooleanField(strTable, "QuickBooksSynchronized")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same item columns as SalesTicketsItemsSalon, including the SalesTicketsMainID link, for the
    ''' St ticket tables.
    ''' </summary>
    Public Sub SalesTicketsItemsSt()
        Try
            Dim strTable As String = "SalesTicketsItemsSt"
            CreateTable(strTable)
            NumericField(strTable, "SalesTicketsMainID")
            TextField(strTable, "ItemCode", 50)
            TextField(strTable, "ItemName", 50)
            TextField(strTable, "ItemType", 50)
            CurrencyField(strTable, "SinglePrice")
            CurrencyField(strTable, "TotalPrice")
            MemoField(strTable, "Comments")
            CurrencyField(strTable, "Tax1")
            CurrencyField(strTable, "Tax2")
            NumericField(strTable, "Qty")
            CurrencyField(strTable, "Cost")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Same header columns as SalesTicketsMainSalon with one addition, BedID.
    ''' </summary>
    Public Sub SalesTicketsMainSt()
        Try
            Dim strTable As String = "SalesTicketsMainSt"
            CreateTable(strTable)
            DateField(strTable, "CreationDateTime")
            NumericField(strTable, "CustomerID")
            TextField(strTable, "CustomerName", 50)
            TextField(strTable, "CustomerLastName", 50)
            CurrencyField(strTable, "TotalProducts")
            CurrencyField(strTable, "TotalServices")
            CurrencyField(strTable, "TotalCost")
            NumericField(strTable, "Employee1ID")
            NumericField(strTable, "Employee2ID")
            ' BedID is requested by this ticket header only.
            NumericField(strTable, "BedID")
            TextField(strTable, "OrderType", 50)
            BooleanField(strTable, "Closed")
            DateField(strTable, "ClosedDateTime")
            CurrencyField(strTable, "TotalTax1")
            CurrencyField(strTable, "TotalTax2")
            CurrencyField(strTable, "TotalTotal")
            NumericField(strTable, "OrderNumber")
            NumericField(strTable, "LoyaltyPointsRedeemed")
            BooleanField(strTable, "Removed")
            TextField(strTable, "AppID", 20)
            BooleanField(strTable, "VoidOrder")
            BooleanField(strTable, "QuickBooksSynchronized")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Same item columns as SalesTicketsItemsSalon, for the Fo ticket tables.
    ''' </summary>
    Public Sub SalesTicketsItemsFo()
        Try
            Dim strTable As String = "SalesTicketsItemsFo"
            CreateTable(strTable)
            NumericField(strTable, "SalesTicketsMainID")
            TextField(strTable, "ItemCode", 50)
            TextField(strTable, "ItemName", 50)
            TextField(strTable, "ItemType", 50)
            CurrencyField(strTable, "SinglePrice")
            CurrencyField(strTable, "TotalPrice")
            MemoField(strTable, "Comments")
            CurrencyField(strTable, "Tax1")
            CurrencyField(strTable, "Tax2")
            NumericField(strTable, "Qty")
            CurrencyField(strTable, "Cost")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Same header columns as SalesTicketsMainSalon, without BedID, for the Fo ticket tables.
    ''' </summary>
    Public Sub SalesTicketsMainFo()
        Try
            Dim strTable As String = "SalesTicketsMainFo"
            CreateTable(strTable)
            DateField(strTable, "CreationDateTime")
            NumericField(strTable, "CustomerID")
            TextField(strTable, "CustomerName", 50)
            TextField(strTable, "CustomerLastName", 50)
            CurrencyField(strTable, "TotalProducts")
            CurrencyField(strTable, "TotalServices")
            CurrencyField(strTable, "TotalCost")
            NumericField(strTable, "Employee1ID")
            NumericField(strTable, "Employee2ID")
            TextField(strTable, "OrderType", 50)
            BooleanField(strTable, "Closed")
            DateField(strTable, "ClosedDateTime")
            CurrencyField(strTable, "TotalTax1")
            CurrencyField(strTable, "TotalTax2")
            CurrencyField(strTable, "TotalTotal")
            NumericField(strTable, "OrderNumber")
            NumericField(strTable, "LoyaltyPointsRedeemed")
            BooleanField(strTable, "Removed")
            TextField(strTable, "AppID", 20)
            BooleanField(strTable, "VoidOrder")
            BooleanField(strTable, "QuickBooksSynchronized")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests the appointment table. It has a start date and time, a subject, details, room and
    ''' category text, a color and a length, deletion and reminder flags, and a block of alarm
    ''' flags.
    ''' </summary>
    Public Sub ScAppointmentsSc()
        Try
            Dim strTable As String = "ScAppointmentsSc"
            CreateTable(strTable)

            DateField(strTable, "StartDate")
            ' StartTime is passed to DateField just like StartDate, so both columns get the same
            ' helper.
            DateField(strTable, "StartTime")
            TextField(strTable, "Subject", 50)
            MemoField(strTable, "Details")
            TextField(strTable, "Room", 50)
            TextField(strTable, "Category", 50)
            ' CellColor and Length are requested as plain numeric columns through NumericField.
            NumericField(strTable, "CellColor")
            NumericField(strTable, "Length")
            BooleanField(strTable, "Deleted")
            BooleanField(strTable, "SentReminderEmail")
            ' RefID is stored as 50-wide text, not through NumericField.
            TextField(strTable, "RefID", 50)
            TextField(strTable, "AlarmWindowText", 50)
            ' The five Alarm columns are independent BooleanField calls. No rule linking them,
            ' such as dismissed implying not armed, is set here.
            BooleanField(strTable, "AlarmIsArmed")
            BooleanField(strTable, "AlarmReminder")
            BooleanField(strTable, "AlarmAllowOpen")
            BooleanField(strTable, "AlarmAllowSnooze")
            BooleanField(strTable, "AlarmWasDismissed")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Requests a permissions table with three identity columns and one BooleanField per
    ''' permission. Most areas get a View and Modify pair, plus ReportsRun and WebsiteModify.
    ''' SecuritySettingsSr below takes identical calls, so a new permission must be added to both.
    ''' </summary>
    Public Sub SecuritySettingsSa()
        Try
            Dim strTable As String = "SecuritySettingsSa"
            CreateTable(strTable)

            ' OnlineCustID and TechnicianID are numeric, while LoginID is 50-wide text.
            NumericField(strTable, "OnlineCustID")
            NumericField(strTable, "TechnicianID")
            TextField(strTable, "LoginID", 50)
            BooleanField(strTable, "EstimatesView")
            BooleanField(strTable, "EstimatesModify")
            BooleanField(strTable, "RepairOrdersView")
            BooleanField(strTable, "RepairOrdersModify")
            BooleanField(strTable, "InvoicesView")
            BooleanField(strTable, "InvoicesModify")
            BooleanField(strTable, "CustomersView")
            BooleanField(strTable, "CustomersModify")
            BooleanField(strTable, "EmployeesView")
            BooleanField(strTable, "EmployeesModify")
            BooleanField(strTable, "LaborView")
            BooleanField(strTable, "LaborModify")
            BooleanField(strTable, "PartsView")
            BooleanField(strTable, "PartsModify")
            BooleanField(strTable, "SuppliersView")
            BooleanField(strTable, "SuppliersModify")
            BooleanField(strTable, "SubletsView")
            BooleanField(strTable, "SubletsModify")
            BooleanField(strTable, "MiscItemsView")
            BooleanField(strTable, "MiscItemsModify")
            BooleanField(strTable, "FuelOilView")
            BooleanField(strTable, "FuelOilModify")
            BooleanField(strTable, "BaysView")
            BooleanField(strTable, "BaysModify")
            BooleanField(strTable, "ReportsRun")
            BooleanField(strTable, "WebsiteModify")
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Identical column calls to SecuritySettingsSa; only the table name differs.
    ''' </summary>
    Public Sub SecuritySettingsSr()
        Try
            Dim strTable As String = "SecuritySettingsSr"
            CreateTable(strTable)

            NumericField(strTable, "OnlineCustID")
            NumericField(strTable, "TechnicianID")
            TextField(strTable, "LoginID", 50)
            BooleanField(strTable, "EstimatesView")
            BooleanField(strTable, "EstimatesModify")
            BooleanField(strTable, "RepairOrdersView")
            BooleanField(strTable, "RepairOrdersModify")
            BooleanField(strTable, "InvoicesView")
            BooleanField(strTable, "InvoicesModify")
            BooleanField(strTable, "CustomersView")
            BooleanField(strTable, "CustomersModify")
            BooleanField(strTable, "EmployeesView")
            BooleanField(strTable, "EmployeesModify")
            BooleanField(strTable, "LaborView")
            BooleanField(strTable, "LaborModify")
            BooleanField(strTable, "PartsView")
            BooleanField(strTable, "PartsModify")
            BooleanField(strTable, "SuppliersView")
            BooleanField(strTable, "SuppliersModify")
            BooleanField(strTable, "SubletsView")
            BooleanField(strTable, "SubletsModify")
            BooleanField(strTable, "MiscItemsView")
            BooleanField(strTable, "MiscItemsModify")
            BooleanField(strTable, "FuelOilView")
            BooleanField(strTable, "FuelOilModify")
            BooleanField(strTable, "BaysView")
            BooleanField(strTable, "BaysModify")
            BooleanField(strTable, "ReportsRun")
            BooleanField(strTable, "WebsiteModify")
        Catch ex As Exception
            ' Here Name is "SecuritySettingsSr", which tells its log lines apart from the
            ' otherwise identical Sa Sub.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod().Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
