' Declares the settings columns for a series of tables by calling shared helpers with a table name
' and a column name. Each method fixes one table name in a local and calls CreateTable with it. It
' then makes one typed call per column (text, memo, numeric, decimal, currency, boolean or date),
' so each schema is a flat, ordered list of calls rather than data. The calls sit inside one Try
' per method, so the first exception skips the rest of that method. The handler stores the
' method's name in the module-level strPublicProcedureName and passes it with the message to
' LogError.
Partial Module modCheckTables

    ''' <summary>
    ''' Builds the SettingsRh table. Its markup, labor-rate, footer and document-counter blocks
    ''' match SettingsHo, SettingsSa and SettingsSr. However, PrintReceipts and PhoneNumOnOrders go
    ''' through NumericField here and through BooleanField in those tables.
    ''' </summary>
    Public Sub SettingsRh()
        'Table is used in Rental History ReportUpdateTables = SettingsRh == Settings Reports Table
        Try
            ' The name is held in one local so every helper call below targets the same table, and
            ' renaming the table means changing only this literal.
            Dim tableName As String = "SettingsRh"
            ' CreateTable runs before any column helper, and it sits inside the Try, so if it
            ' throws, none of the columns below are attempted in this run.
            CreateTable(tableName)


            ' OnlineCustID is also declared through NumericField in SettingsQB,
            ' SettingsRepairStatus, SettingsHo, SettingsSa, SettingsSr and SettingsOnlineSS.
            NumericField(tableName, "OnlineCustID")
            ' Markup names are five numbered slots, each passing 50. This same five-line block is
            ' repeated in SettingsHo, SettingsSa and SettingsSr, so a sixth slot would need a line
            ' in each.
            TextField(tableName, "Markup1Name", 50)
            TextField(tableName, "Markup2Name", 50)
            TextField(tableName, "Markup3Name", 50)
            TextField(tableName, "Markup4Name", 50)
            TextField(tableName, "Markup5Name", 50)
            ' Labor rates come in pairs: a text name, then a currency per-hour amount, numbered 1
            ' to 5. The pairing rests only on the digit in the name, so a new rate needs both
            ' lines with matching numbers.
            TextField(tableName, "LaborRate1Name", 50)
            CurrencyField(tableName, "LaborRate1PerHourAmt")
            TextField(tableName, "LaborRate2Name", 50)
            CurrencyField(tableName, "LaborRate2PerHourAmt")
            TextField(tableName, "LaborRate3Name", 50)
            CurrencyField(tableName, "LaborRate3PerHourAmt")
            TextField(tableName, "LaborRate4Name", 50)
            CurrencyField(tableName, "LaborRate4PerHourAmt")
            TextField(tableName, "LaborRate5Name", 50)
            CurrencyField(tableName, "LaborRate5PerHourAmt")
            ' The four footers go through MemoField, which takes no numeric argument, unlike
            ' TextField.
            MemoField(tableName, "EstimateFooter")
            MemoField(tableName, "RepairOrderFooter")
            MemoField(tableName, "InvoiceFooter")
            MemoField(tableName, "ReceiptFooter")
            NumericField(tableName, "PrintReceipts")
            NumericField(tableName, "PrintInvoices")
            BooleanField(tableName, "UseCategories")
            BooleanField(tableName, "PrintPartCondition")
            ' The four running document numbers are numeric columns. The same four names appear in
            ' SettingsHo, SettingsSa and SettingsSr, and CurrentInvoiceNumber also appears in
            ' SettingsQi.
            NumericField(tableName, "CurrentEstimateNumber")
            NumericField(tableName, "CurrentPartialPaymentNumber")
            NumericField(tableName, "CurrentRepairOrderNumber")
            NumericField(tableName, "CurrentInvoiceNumber")
            BooleanField(tableName, "UseJobPacks")
            BooleanField(tableName, "EnableOnlineRepairHistory")
            BooleanField(tableName, "EnableOnlineRepairStatus")
            BooleanField(tableName, "PrintPartNumbers")
            MemoField(tableName, "RepairOrderMessage2")
            TextField(tableName, "PrimaryPartsLocation", 50)
            MemoField(tableName, "PaymentReceiptMessage")
            MemoField(tableName, "CurrentPayReceiptMessage")
            ' Only PartLoc1 is declared here, whereas SettingsHo goes to PartLoc5 and SettingsSa
            ' and SettingsSr go to PartLoc10.
            TextField(tableName, "PartLoc1", 50)
            TextField(tableName, "GSTTPS", 50)
            NumericField(tableName, "PhoneNumOnOrders")
            NumericField(tableName, "LaborEstimating")
            BooleanField(tableName, "ProcessCreditCards")
            BooleanField(tableName, "QuickBooksExport")
            BooleanField(tableName, "UpdateInventory")
            BooleanField(tableName, "ValidateLogin")
            ' AdminPassword is a text column here, while SettingsHo, SettingsSa and SettingsSr
            ' declare it through MemoField. Its date companion follows in every one of those
            ' tables.
            TextField(tableName, "AdminPassword", 50)
            DateField(tableName, "AdminPasswordLastUpdated")
            ' These four ImportLabor columns, with the same helpers and the arguments 20 and 250
            ' on the text pair, also close SettingsSa and SettingsSr.
            BooleanField(tableName, "ImportLaborTax1")
            BooleanField(tableName, "ImportLaborTax2")
            TextField(tableName, "ImportLaborChoice", 20)
            TextField(tableName, "ImportLaborFileLocation", 250)
        Catch Ex As Exception
            ' GetCurrentMethod returns the method that is running, so the name logged here is
            ' SettingsRh without a hard-coded string. This lets the same two lines be copied
            ' unchanged into every method.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            ' For an exception with message M, the logged text is "modCheckTables: SettingsRh: M "
            ' with a trailing space. The exception is not rethrown, so the caller carries on as
            ' though the method had completed.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsMain table of business contact, tax, email, card-processing and workday
    ''' columns. It is the only method here that calls NumericDecimalField and ChangeNumericScale.
    ''' </summary>
    Public Sub SettingsMain()
        'Table is used in Common ReportUpdateTables = SettingsMain
        Try
            Dim tableName As String = "SettingsMain"
            CreateTable(tableName)
            
            ' The nine contact and address columns all pass the same argument, 50.
            TextField(tableName, "BusinessName", 50)
            TextField(tableName, "Street", 50)
            TextField(tableName, "City", 50)
            TextField(tableName, "State", 50)
            TextField(tableName, "PostalCode", 50)
            TextField(tableName, "Phone", 50)
            TextField(tableName, "Fax", 50)
            TextField(tableName, "EmailAddress", 50)
            TextField(tableName, "Website", 50)
            ' Logo1 and Logo2 are memo columns, as are XChargeTransactionFolder and MainImageName
            ' further down.
            MemoField(tableName, "Logo1")
            MemoField(tableName, "Logo2")
            ' The tax settings are two booleans (TwoLevelsTaxation and applying the second tax on
            ' the first), then a name and a rate for each of two taxes. The two rates are the only
            ' NumericDecimalField calls in the module.
            BooleanField(tableName, "SecondTaxApplyOnFirstTax")
            BooleanField(tableName, "TwoLevelsTaxation")
            TextField(tableName, "Tax1Name", 50)
            NumericDecimalField(tableName, "Tax1Rate")
            TextField(tableName, "Tax2Name", 50)
            NumericDecimalField(tableName, "Tax2Rate")
            MemoField(tableName, "XChargeTransactionFolder")
            ' These two XCharge columns pass 20, smaller than the 50 used for most text columns in
            ' this method.
            TextField(tableName, "XChargeServerIPAddress", 20)
            TextField(tableName, "XChargeEnableForBoothRenters", 20)
            BooleanField(tableName, "DatePrintDMY")
            TextField(tableName, "SMTPHost", 50)
            TextField(tableName, "EmailPassword", 50)
            TextField(tableName, "EmailFromAddress", 50)
            TextField(tableName, "EmailUserName", 50)
            BooleanField(tableName, "EmailRequiresAuthentication")
            ' RoundingDecimalPlaces goes through NumericField, not NumericDecimalField.
            NumericField(tableName, "RoundingDecimalPlaces")
            MemoField(tableName, "MainImageName")
            ' Workday start and end are text columns, while WorkdayLength below is numeric, so the
            ' three workday values do not share a type.
            TextField(tableName, "WorkdayStartTime", 50)
            TextField(tableName, "WorkdayEndTime", 50)
            BooleanField(tableName, "ProcessCreditCards")
            NumericField(tableName, "WorkdayLength")
            'Added 6/10/2012
            ChangeNumericScale(tableName, "Tax1Rate")
            ' ChangeNumericScale comes after both rates were passed to NumericDecimalField earlier
            ' in the same pass, so it only ever follows those calls. Tax1Rate gets the same call
            ' on the line before.
            ChangeNumericScale(tableName, "Tax2Rate")
            ' PrintReceipts is boolean here, while SettingsRh declares a column of the same name
            ' through NumericField.
            BooleanField(tableName, "PrintReceipts")
            'Added 12/6/2012
            BooleanField(tableName, "PrePopulateCustomerLists")
            'Added 11/27/2013
            TextField(tableName, "AutoBackupLocation", 350)
        Catch Ex As Exception
            ' This is the same handler as in the other methods. The name comes from reflection, so
            ' here it logs SettingsMain.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsOnlineSS table: account identifiers, transfer times, booking and report
    ''' switches, and subject/body pairs for outgoing messages.
    ''' </summary>
    Public Sub SettingsOnlineSS()
        'Table is used in SS ReportUpdateTables = SettingsOnlineSS
        Try
            Dim tableName As String = "SettingsOnlineSS"
            CreateTable(tableName)
            
            ' OnlineCustID and CustomerID are both numeric. CustomerPassword is a text column
            ' beside them with 50.
            NumericField(tableName, "OnlineCustID")
            NumericField(tableName, "CustomerID")
            TextField(tableName, "CustomerPassword", 50)
            BooleanField(tableName, "AutomaticDataTransfer")
            ' Both transfer times, EmailReportsTime and the reminder time further down are text
            ' columns with 20, not DateField columns.
            TextField(tableName, "OnlineXfrTime1", 20)
            TextField(tableName, "OnlineXfrTime2", 20)
            BooleanField(tableName, "EnableOnlineBooking")
            BooleanField(tableName, "EnableOnlineReports")
            BooleanField(tableName, "DisableMultiBooking")
            BooleanField(tableName, "DisplayUnavailable")
            BooleanField(tableName, "AutoBook")
            BooleanField(tableName, "EmailReports")
            TextField(tableName, "EmailReportsTime", 20)
            ' Each message is a subject through TextField with 100, followed by a body through
            ' MemoField. Four such pairs follow, always subject first, with the reminder time
            ' placed after the third pair.
            TextField(tableName, "CustomerBookingSummaryMessageSubject", 100)
            MemoField(tableName, "CustomerBookingSummaryMessageBody")
            TextField(tableName, "CustomerConfirmationMessageSubject", 100)
            MemoField(tableName, "CustomerConfirmationMessageBody")
            TextField(tableName, "CustomerAppointmentsReminderMessageSubject", 100)
            MemoField(tableName, "CustomerAppointmentsReminderMessageBody")
            TextField(tableName, "AutoCustomerAppointmentsReminderMessageReminderTime", 20)
            TextField(tableName, "SalonBookingSummaryMessageSubject", 100)
            MemoField(tableName, "SalonBookingSummaryMessageBody")
            ' SalonApptWebMsg is a memo with no matching subject column.
            MemoField(tableName, "SalonApptWebMsg")
            NumericField(tableName, "NumberOfDaysSchedInAdvance")
            ' OnlineFontColor passes 10, the smallest text argument in this method.
            TextField(tableName, "OnlineFontColor", 10)
        Catch Ex As Exception
            ' An exception here is logged under SettingsOnlineSS, and any columns after the
            ' failing call are left for a later run.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    Public Sub SettingsOnlineSa()
        'Table is used in Sa ReportUpdateTables = SettingsOnlineSa
    End Sub

    ''' <summary>
    ''' Builds the SettingsQi table: one invoice counter, one footer, three header lines and two
    ''' print switches.
    ''' </summary>
    Public Sub SettingsQi()
        'Table is used in Quick Invoice ReportUpdateTables = SettingsQi
        Try
            Dim tableName As String = "SettingsQi"
            CreateTable(tableName)

            NumericField(tableName, "CurrentInvoiceNumber")
            MemoField(tableName, "InvoiceFooter")
            TextField(tableName, "EstInvHeader1", 50)
            TextField(tableName, "EstInvHeader2", 50)
            TextField(tableName, "EstInvHeader3", 50)
            BooleanField(tableName, "PrintPartNumbers")
            ' PhoneNumOnOrders is boolean here and in SettingsHo, SettingsSa and SettingsSr, but
            ' numeric in SettingsRh.
            BooleanField(tableName, "PhoneNumOnOrders")
        Catch Ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsQB table: an AppID plus seven account columns for each of the five
    ''' prefixes AI, Sa, Fo, SC and Ba, giving 35 account columns.
    ''' </summary>
    Public Sub SettingsQB()
        'Table is used in Common Report
        Try
            Dim tableName As String = "SettingsQB"
            CreateTable(tableName)


            NumericField(tableName, "OnlineCustID")
            ' AppID passes 20, while every account column below passes 50.
            TextField(tableName, "AppID", 20)
            ' Each name is a prefix plus a role. The roles repeat in the same order for every
            ' prefix (COGS, Income, Asset, Service, Product, Customer, MiscItem), so adding a
            ' prefix needs all seven lines.
            TextField(tableName, "AICOGSAccount", 50)
            TextField(tableName, "AIIncomeAccount", 50)
            TextField(tableName, "AIAssetAccount", 50)
            TextField(tableName, "AIServiceAccount", 50)
            TextField(tableName, "AIProductAccount", 50)
            TextField(tableName, "AICustomerAccount", 50)
            TextField(tableName, "AIMiscItemAccount", 50)


            TextField(tableName, "SaCOGSAccount", 50)
            TextField(tableName, "SaIncomeAccount", 50)
            TextField(tableName, "SaAssetAccount", 50)
            TextField(tableName, "SaServiceAccount", 50)
            TextField(tableName, "SaProductAccount", 50)
            TextField(tableName, "SaCustomerAccount", 50)
            TextField(tableName, "SaMiscItemAccount", 50)


            TextField(tableName, "FoCOGSAccount", 50)
            TextField(tableName, "FoIncomeAccount", 50)
            TextField(tableName, "FoAssetAccount", 50)
            TextField(tableName, "FoServiceAccount", 50)
            TextField(tableName, "FoProductAccount", 50)
            TextField(tableName, "FoCustomerAccount", 50)
            TextField(tableName, "FoMiscItemAccount", 50)

            TextField(tableName, "SCCOGSAccount", 50)
            TextField(tableName, "SCIncomeAccount", 50)
            TextField(tableName, "SCAssetAccount", 50)
            TextField(tableName, "SCServiceAccount", 50)
            TextField(tableName, "SCProductAccount", 50)
            TextField(tableName, "SCCustomerAccount", 50)
            TextField(tableName, "SCMiscItemAccount", 50)

            ' Ba is the last block, so an exception in any earlier block means these seven columns
            ' are not attempted in that run.
            TextField(tableName, "BaCOGSAccount", 50)
            TextField(tableName, "BaIncomeAccount", 50)
            TextField(tableName, "BaAssetAccount", 50)
            TextField(tableName, "BaServiceAccount", 50)
            TextField(tableName, "BaProductAccount", 50)
            TextField(tableName, "BaCustomerAccount", 50)
            TextField(tableName, "BaMiscItemAccount", 50)
        Catch Ex As Exception
            ' The logged name here is SettingsQB.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the smallest table here: OnlineCustID and a 50-wide StatusName.
    ''' </summary>
    Public Sub SettingsRepairStatus()
        'Table is used in Common Report
        Try
            Dim tableName As String = "SettingsRepairStatus"
            CreateTable(tableName)


            NumericField(tableName, "OnlineCustID")
            TextField(tableName, "StatusName", 50)

        Catch Ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsHo table. It repeats most of SettingsRh's list and adds four extra-field
    ''' labels, three estimate/invoice header lines and PartLoc1 to PartLoc5.
    ''' </summary>
    Public Sub SettingsHo()
        'Table is used in Home Rental ReportUpdateTables = SettingsHo
        Try
            Dim tableName As String = "SettingsHo"
            CreateTable(tableName)


            BooleanField(tableName, "UseCategories")
            ' Four numbered extra-field labels, each passing 50.
            TextField(tableName, "ExtraField1Label", 50)
            TextField(tableName, "ExtraField2Label", 50)
            TextField(tableName, "ExtraField3Label", 50)
            TextField(tableName, "ExtraField4Label", 50)
            NumericField(tableName, "OnlineCustID")
            TextField(tableName, "Markup1Name", 50)
            TextField(tableName, "Markup2Name", 50)
            TextField(tableName, "Markup3Name", 50)
            TextField(tableName, "Markup4Name", 50)
            TextField(tableName, "Markup5Name", 50)
            TextField(tableName, "LaborRate1Name", 50)
            CurrencyField(tableName, "LaborRate1PerHourAmt")
            TextField(tableName, "LaborRate2Name", 50)
            CurrencyField(tableName, "LaborRate2PerHourAmt")
            TextField(tableName, "LaborRate3Name", 50)
            CurrencyField(tableName, "LaborRate3PerHourAmt")
            TextField(tableName, "LaborRate4Name", 50)
            CurrencyField(tableName, "LaborRate4PerHourAmt")
            TextField(tableName, "LaborRate5Name", 50)
            CurrencyField(tableName, "LaborRate5PerHourAmt")
            MemoField(tableName, "EstimateFooter")
            MemoField(tableName, "RepairOrderFooter")
            MemoField(tableName, "InvoiceFooter")
            MemoField(tableName, "ReceiptFooter")
            ' PrintReceipts and PrintInvoices are boolean here, whereas SettingsRh declares both
            ' through NumericField.
            BooleanField(tableName, "PrintReceipts")
            BooleanField(tableName, "PrintInvoices")
            BooleanField(tableName, "UseCategories")
            TextField(tableName, "EstInvHeader1", 50)
            TextField(tableName, "EstInvHeader2", 50)
            TextField(tableName, "EstInvHeader3", 50)
            BooleanField(tableName, "PrintPartCondition")
            NumericField(tableName, "CurrentEstimateNumber")
            NumericField(tableName, "CurrentPartialPaymentNumber")
            NumericField(tableName, "CurrentRepairOrderNumber")
            NumericField(tableName, "CurrentInvoiceNumber")
            BooleanField(tableName, "EnableOnlineRepairHistory")
            BooleanField(tableName, "EnableOnlineRepairStatus")
            BooleanField(tableName, "PrintPartNumbers")
            MemoField(tableName, "RepairOrderMessage2")
            TextField(tableName, "PrimaryPartsLocation", 50)
            MemoField(tableName, "PaymentReceiptMessage")
            MemoField(tableName, "CurrentPayReceiptMessage")
            ' Part locations run from 1 to 5 here, from 1 to 10 in SettingsSa and SettingsSr, and
            ' SettingsRh has only PartLoc1.
            TextField(tableName, "PartLoc1", 50)
            TextField(tableName, "PartLoc2", 50)
            TextField(tableName, "PartLoc3", 50)
            TextField(tableName, "PartLoc4", 50)
            TextField(tableName, "PartLoc5", 50)
            TextField(tableName, "GSTTPS", 50)
            BooleanField(tableName, "PhoneNumOnOrders")
            BooleanField(tableName, "LaborEstimating")
            BooleanField(tableName, "ProcessCreditCards")
            BooleanField(tableName, "QuickBooksExport")
            BooleanField(tableName, "UpdateInventory")
            ' ValidateLogin and AdminPassword are memo columns here, while SettingsRh declares
            ' ValidateLogin as boolean and AdminPassword as text.
            MemoField(tableName, "ValidateLogin")
            MemoField(tableName, "AdminPassword")
            DateField(tableName, "AdminPasswordLastUpdated")

        Catch Ex As Exception
            ' The logged name here is SettingsHo.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsSa table. It declares the same columns, with the same helpers and
    ''' arguments and in the same order, as SettingsSr, so keeping the two alike means editing both.
    ''' </summary>
    Public Sub SettingsSa()
        'Table is used in Sales ReportsUpdateTables = SettingsSa
        Try
            Dim tableName As String = "SettingsSa"
            CreateTable(tableName)


            NumericField(tableName, "OnlineCustID")
            TextField(tableName, "Markup1Name", 50)
            TextField(tableName, "Markup2Name", 50)
            TextField(tableName, "Markup3Name", 50)
            TextField(tableName, "Markup4Name", 50)
            TextField(tableName, "Markup5Name", 50)
            TextField(tableName, "LaborRate1Name", 50)
            CurrencyField(tableName, "LaborRate1PerHourAmt")
            TextField(tableName, "LaborRate2Name", 50)
            CurrencyField(tableName, "LaborRate2PerHourAmt")
            TextField(tableName, "LaborRate3Name", 50)
            CurrencyField(tableName, "LaborRate3PerHourAmt")
            TextField(tableName, "LaborRate4Name", 50)
            CurrencyField(tableName, "LaborRate4PerHourAmt")
            TextField(tableName, "LaborRate5Name", 50)
            CurrencyField(tableName, "LaborRate5PerHourAmt")
            MemoField(tableName, "EstimateFooter")
            MemoField(tableName, "RepairOrderFooter")
            MemoField(tableName, "InvoiceFooter")
            MemoField(tableName, "ReceiptFooter")
            ' PaymentReceiptFooter, a fifth footer, appears only here and in SettingsSr.
            MemoField(tableName, "PaymentReceiptFooter")
            BooleanField(tableName, "PrintReceipts")
            BooleanField(tableName, "PrintInvoices")
            BooleanField(tableName, "UseCategories")
            TextField(tableName, "EstInvHeader1", 50)
            TextField(tableName, "EstInvHeader2", 50)
            TextField(tableName, "EstInvHeader3", 50)
            BooleanField(tableName, "PrintPartCondition")
            NumericField(tableName, "CurrentEstimateNumber")
            NumericField(tableName, "CurrentPartialPaymentNumber")
            NumericField(tableName, "CurrentRepairOrderNumber")
            NumericField(tableName, "CurrentInvoiceNumber")
            ' CurrentSalesTicketNumber is a fifth counter, found only here and in SettingsSr.
            NumericField(tableName, "CurrentSalesTicketNumber")
            BooleanField(tableName, "EnableOnlineRepairHistory")
            BooleanField(tableName, "EnableOnlineRepairStatus")
            BooleanField(tableName, "PrintPartNumbers")
            MemoField(tableName, "RepairOrderMessage2")
            TextField(tableName, "PrimaryPartsLocation", 50)
            MemoField(tableName, "PaymentReceiptMessage")
            MemoField(tableName, "CurrentPayReceiptMessage")
            TextField(tableName, "PartLoc1", 50)
            TextField(tableName, "PartLoc2", 50)
            TextField(tableName, "PartLoc3", 50)
            TextField(tableName, "PartLoc4", 50)
            TextField(tableName, "PartLoc5", 50)
            TextField(tableName, "PartLoc6", 50)
            TextField(tableName, "PartLoc7", 50)
            TextField(tableName, "PartLoc8", 50)
            TextField(tableName, "PartLoc9", 50)
            TextField(tableName, "PartLoc10", 50)
            TextField(tableName, "GSTTPS", 50)
            BooleanField(tableName, "PhoneNumOnOrders")
            BooleanField(tableName, "LaborEstimating")
            BooleanField(tableName, "ProcessCreditCards")
            BooleanField(tableName, "QuickBooksExport")
            BooleanField(tableName, "UpdateInventory")
            MemoField(tableName, "ValidateLogin")
            MemoField(tableName, "AdminPassword")
            DateField(tableName, "AdminPasswordLastUpdated")
            ' From here the columns cover appearance and scheduling: two boolean display switches,
            ' a numeric TimeOffColor, and employee-schedule settings.
            BooleanField(tableName, "RoundedCorners")
            BooleanField(tableName, "GradientBackground")
            NumericField(tableName, "TimeOffColor")
            BooleanField(tableName, "UseEmployeeSchedule")
            TextField(tableName, "SchedulingProvider", 20)
            BooleanField(tableName, "UseSSN")
            BooleanField(tableName, "PayPeriodOverTime")
            TextField(tableName, "RoundingType", 50)
            ' OvertimeHours is a text column with 10, not numeric.
            TextField(tableName, "OvertimeHours", 10)
            BooleanField(tableName, "AllowViewPrintHours")
            ' This reminder subject passes 250, wider than the 100 used for subjects in
            ' SettingsOnlineSS.
            TextField(tableName, "AppointmentReminderMessageSubject", 250)
            MemoField(tableName, "AppointmentReminderMessageBody")
            'Added 8/20/2012
            TextField(tableName, "MarkupType", 15)
            'Added 3/9/2013
            'changed from nmeric to boolean
            BooleanField(tableName, "ColorDayOff")
            ' ColorDayOff and ColorTimeOff are boolean, while TimeOffColor above stays numeric;
            ' the three are separate column names.
            BooleanField(tableName, "ColorTimeOff")
            'Added 6/28/2018
            BooleanField(tableName, "ImportLaborTax1")
            BooleanField(tableName, "ImportLaborTax2")
            TextField(tableName, "ImportLaborChoice", 20)
            TextField(tableName, "ImportLaborFileLocation", 250)
        Catch Ex As Exception
            ' The logged name here is SettingsSa.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsSr table. Its column list matches SettingsSa line for line, including the
    ''' ImportLabor block at the end.
    ''' </summary>
    Public Sub SettingsSr()
        'Table is used in Service ReportsUpdateTables = SettingsSr
        Try
            Dim tableName As String = "SettingsSr"
            CreateTable(tableName)


            NumericField(tableName, "OnlineCustID")
            TextField(tableName, "Markup1Name", 50)
            TextField(tableName, "Markup2Name", 50)
            TextField(tableName, "Markup3Name", 50)
            TextField(tableName, "Markup4Name", 50)
            TextField(tableName, "Markup5Name", 50)
            TextField(tableName, "LaborRate1Name", 50)
            CurrencyField(tableName, "LaborRate1PerHourAmt")
            TextField(tableName, "LaborRate2Name", 50)
            CurrencyField(tableName, "LaborRate2PerHourAmt")
            TextField(tableName, "LaborRate3Name", 50)
            CurrencyField(tableName, "LaborRate3PerHourAmt")
            TextField(tableName, "LaborRate4Name", 50)
            CurrencyField(tableName, "LaborRate4PerHourAmt")
            TextField(tableName, "LaborRate5Name", 50)
            CurrencyField(tableName, "LaborRate5PerHourAmt")
            MemoField(tableName, "EstimateFooter")
            MemoField(tableName, "RepairOrderFooter")
            MemoField(tableName, "InvoiceFooter")
            MemoField(tableName, "ReceiptFooter")
            MemoField(tableName, "PaymentReceiptFooter")
            BooleanField(tableName, "PrintReceipts")
            BooleanField(tableName, "PrintInvoices")
            BooleanField(tableName, "UseCategories")
            TextField(tableName, "EstInvHeader1", 50)
            TextField(tableName, "EstInvHeader2", 50)
            TextField(tableName, "EstInvHeader3", 50)
            BooleanField(tableName, "PrintPartCondition")
            NumericField(tableName, "CurrentEstimateNumber")
            NumericField(tableName, "CurrentPartialPaymentNumber")
            NumericField(tableName, "CurrentRepairOrderNumber")
            NumericField(tableName, "CurrentInvoiceNumber")
            NumericField(tableName, "CurrentSalesTicketNumber")
            BooleanField(tableName, "EnableOnlineRepairHistory")
            BooleanField(tableName, "EnableOnlineRepairStatus")
            BooleanField(tableName, "PrintPartNumbers")
            MemoField(tableName, "RepairOrderMessage2")
            TextField(tableName, "PrimaryPartsLocation", 50)
            MemoField(tableName, "PaymentReceiptMessage")
            MemoField(tableName, "CurrentPayReceiptMessage")
            TextField(tableName, "PartLoc1", 50)
            TextField(tableName, "PartLoc2", 50)
            TextField(tableName, "PartLoc3", 50)
            TextField(tableName, "PartLoc4", 50)
            TextField(tableName, "PartLoc5", 50)
            TextField(tableName, "PartLoc6", 50)
            TextField(tableName, "PartLoc7", 50)
            TextField(tableName, "PartLoc8", 50)
            TextField(tableName, "PartLoc9", 50)
            TextField(tableName, "PartLoc10", 50)
            TextField(tableName, "GSTTPS", 50)
            BooleanField(tableName, "PhoneNumOnOrders")
            BooleanField(tableName, "LaborEstimating")
            BooleanField(tableName, "ProcessCreditCards")
            BooleanField(tableName, "QuickBooksExport")
            BooleanField(tableName, "UpdateInventory")
            MemoField(tableName, "ValidateLogin")
            MemoField(tableName, "AdminPassword")
            DateField(tableName, "AdminPasswordLastUpdated")
            BooleanField(tableName, "RoundedCorners")
            BooleanField(tableName, "GradientBackground")
            ' TimeOffColor is numeric here as well, alongside the boolean ColorDayOff and
            ' ColorTimeOff further down.
            NumericField(tableName, "TimeOffColor")
            BooleanField(tableName, "UseEmployeeSchedule")
            TextField(tableName, "SchedulingProvider", 20)
            BooleanField(tableName, "UseSSN")
            'Added 2/20/2012
            BooleanField(tableName, "PayPeriodOverTime")
            ' RoundingType passes 50 and OvertimeHours passes 10, the same arguments as in
            ' SettingsSa.
            TextField(tableName, "RoundingType", 50)
            TextField(tableName, "OvertimeHours", 10)
            'Added 9/20/2012
            BooleanField(tableName, "AllowViewPrintHours")
            TextField(tableName, "AppointmentReminderMessageSubject", 250)
            MemoField(tableName, "AppointmentReminderMessageBody")
            'Added 3/9/2013
            TextField(tableName, "MarkupType", 15)
            ' ColorDayOff and ColorTimeOff are boolean here too, matching SettingsSa.
            BooleanField(tableName, "ColorDayOff")
            BooleanField(tableName, "ColorTimeOff")
            'Added 6/28/2018
            BooleanField(tableName, "ImportLaborTax1")
            BooleanField(tableName, "ImportLaborTax2")
            TextField(tableName, "ImportLaborChoice", 20)
            TextField(tableName, "ImportLaborFileLocation", 250)
        Catch Ex As Exception
            ' The logged name here is SettingsSr.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SettingsFl table: five numbered custom-name label columns, one custom-date label
    ''' and ValidateLogin as a memo column.
    ''' </summary>
    Public Sub SettingsFl()
        'Table is used in List ReportUpdateTables = SettingsFl
        Try
            Dim tableName As String = "SettingsFl"
            CreateTable(tableName)


            TextField(tableName, "CustomName1FieldName", 50)
            TextField(tableName, "CustomName2FieldName", 50)
            TextField(tableName, "CustomName3FieldName", 50)
            TextField(tableName, "CustomName4FieldName", 50)
            TextField(tableName, "CustomName5FieldName", 50)
            ' CustomDateFieldName is a text column like the five before it, not a DateField.
            TextField(tableName, "CustomDateFieldName", 50)
            MemoField(tableName, "ValidateLogin")

        Catch Ex As Exception
            ' The logged name here is SettingsFl.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub

    Public Sub SettingsSc()
        'Table is used in Cut Records ReportUpdateTables = SettingsSc
        Try
        Catch Ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError("modCheckTables: " & strPublicProcedureName & ": " & Ex.Message & " ")
        End Try
    End Sub
End Module
