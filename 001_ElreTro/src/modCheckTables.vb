' Builds a set of database tables, one public Sub per table, each of which names its table, calls
' CreateTable with that name and then requests each column in turn through typed helpers. The
' helpers are NumericField, TextField with a width argument, MemoField, DateField, CurrencyField
' and BooleanField, plus ChangeNumericScale for two employee columns. Every Sub follows the same
' order: CreateTable first, then its columns in a fixed sequence. Every Sub wraps all of its calls
' in one Try block, so a failure stops the remaining column calls for that table only. The failure
' is logged through LogError and never reaches the caller.
Partial Module modCheckTables
    ''' <summary>
    ''' Requests the AppointmentsServices table with one numeric column and one text column of width
    ''' 50, in that order.
    ''' </summary>
    Public Sub AppointmentsServices()
        Try
            Dim strTableName As String = "AppointmentsServices"

            ' CreateTable runs before any column call so that each field helper below refers to a
            ' table that has already been requested; every Sub in this module keeps this order.
            CreateTable(strTableName)

            NumericField(strTableName, "AppointmentID")

            TextField(strTableName, "ServiceName", 50)

        Catch ex As Exception
            ' GetCurrentMethod inside the Catch returns the enclosing Sub, so this yields
            ' "AppointmentsServices". strPublicProcedureName is not declared here, so the name is
            ' written to a variable outside the Sub and stays there after the call returns.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' For an exception whose message is "X", the logged text is "modCheckTables:
            ' AppointmentsServices: X " with a trailing space. No exception is rethrown, so the
            ' caller cannot tell that some columns were never requested.
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CategoriesMainSc table with a text name column of width 50, followed by a
    ''' numeric column.
    ''' </summary>
    Public Sub CategoriesMainSc()
        Try
            Dim strTableName As String = "CategoriesMainSc"

            CreateTable(strTableName)

            TextField(strTableName, "CategoryName", 50)

            NumericField(strTableName, "CategoryColor")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CustomersItems table: a numeric CustomerID first, then descriptive text
    ''' columns, a memo, an AppID of width 20, an ImageName of width 250 and two boolean columns. A
    ''' throw at any step leaves every later column in this list unrequested.
    ''' </summary>
    Public Sub CustomersItems()
        Try
            Dim strTableName As String = "CustomersItems"

            CreateTable(strTableName)

            NumericField(strTableName, "CustomerID")

            TextField(strTableName, "ItemType", 50)

            TextField(strTableName, "Make", 50)

            TextField(strTableName, "Model", 50)

            TextField(strTableName, "MakeModel", 100)

            TextField(strTableName, "MakeModel", 50)

            TextField(strTableName, "SerialNumber", 50)

            ' The four ExtraField columns are requested one after another with the same width of
            ' 50, so their order here is the order in which they are added.
            TextField(strTableName, "ExtraField1", 50)

            TextField(strTableName, "ExtraField2", 50)

            TextField(strTableName, "ExtraField3", 50)

            TextField(strTableName, "ExtraField4", 50)

            ' MemoField takes no width argument, unlike TextField, so Notes is the only column in
            ' this table requested without a size.
            MemoField(strTableName, "Notes")

            ' AppID uses width 20 here and in most other tables in this module; EmployeesMain is
            ' the exception and passes 50.
            TextField(strTableName, "AppID", 20)

            TextField(strTableName, "ImageName", 250)

            BooleanField(strTableName, "Upload")

            BooleanField(strTableName, "Uploaded")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CustomersNotes table, with the entry date placed before the customer key and
    ''' the text columns.
    ''' </summary>
    Public Sub CustomersNotes()
        Try
            Dim strTableName As String = "CustomersNotes"

            CreateTable(strTableName)

            DateField(strTableName, "DateEntered")

            NumericField(strTableName, "CustomerID")

            TextField(strTableName, "Subject", 50)

            MemoField(strTableName, "Details")

            ' NoteType is requested with width 25 here, while CustomerNotes further down requests
            ' a column of the same name with width 50.
            TextField(strTableName, "NoteType", 25)

            TextField(strTableName, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CustomersMain table, the longest column list in this Sub set apart from
    ''' EmployeesMain. The single Try covers all of it, so an exception on, say, the Email call
    ''' leaves every column after Email unrequested for this run while still logging once.
    ''' </summary>
    Public Sub CustomersMain()
        Try
            Dim strTableName As String = "CustomersMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")

            TextField(strTableName, "ItemType", 50)

            TextField(strTableName, "CompanyName", 50)

            TextField(strTableName, "FirstName", 50)

            TextField(strTableName, "LastName", 50)

            TextField(strTableName, "FullName", 100)

            TextField(strTableName, "Category", 50)

            TextField(strTableName, "HomePhone", 50)

            TextField(strTableName, "WorkPhone", 50)

            TextField(strTableName, "CellPhone", 50)

            TextField(strTableName, "Pager", 50)

            TextField(strTableName, "ContactPhone", 50)

            TextField(strTableName, "Street", 50)

            TextField(strTableName, "Street2", 50)

            TextField(strTableName, "Street3", 50)

            TextField(strTableName, "City", 50)

            TextField(strTableName, "State", 50)

            TextField(strTableName, "PostalCode", 50)

            TextField(strTableName, "Email", 50)

            ' Four DateField calls in a row. The date columns are the only ones here that go
            ' through DateField; every other column name with a date-like meaning is requested
            ' through a different helper.
            DateField(strTableName, "FirstVisit")

            DateField(strTableName, "Birthday")

            DateField(strTableName, "Anniversary")

            DateField(strTableName, "SpecialDay")

            ' Payments is requested through CurrencyField, the same helper used for
            ' BillChargeLimit below, rather than NumericField.
            CurrencyField(strTableName, "Payments")

            MemoField(strTableName, "Comments")

            ' CityStateZip gets width 150, three times the 50 used for City, State and PostalCode,
            ' which lets it hold values up to the combined length of those three fields.
            TextField(strTableName, "CityStateZip", 150)

            TextField(strTableName, "ReferredBy", 50)

            TextField(strTableName, "TaxID", 50)

            ' PartsMarkup and LaborRate are requested through TextField with width 50, not
            ' NumericField or CurrencyField, so they are added as text columns.
            TextField(strTableName, "PartsMarkup", 50)

            TextField(strTableName, "LaborRate", 50)

            BooleanField(strTableName, "TaxExempt")

            MemoField(strTableName, "Website")

            TextField(strTableName, "AccountNumber", 50)

            ' The Bill-prefixed block repeats the street, city, state and postal columns as
            ' separate text columns of width 50, with a currency limit and text terms alongside.
            TextField(strTableName, "BillName", 50)

            TextField(strTableName, "BillStreet", 50)

            TextField(strTableName, "BillCity", 50)

            TextField(strTableName, "BillState", 50)

            TextField(strTableName, "BillPostalCode", 50)

            CurrencyField(strTableName, "BillChargeLimit")

            TextField(strTableName, "BillAttention", 50)

            TextField(strTableName, "BillTerms", 50)

            TextField(strTableName, "TaxExemptID", 50)

            TextField(strTableName, "Terms", 50)

            BooleanField(strTableName, "EnableOnline")

            TextField(strTableName, "LID", 50)

            TextField(strTableName, "Password", 50)

            ' LastLogin is requested as a text column of width 50 rather than through DateField.
            TextField(strTableName, "LastLogin", 50)

            ' The discount columns and PreferredEmployeeID all go through NumericField, with no
            ' ChangeNumericScale call following them.
            NumericField(strTableName, "PreferredEmployeeID")

            NumericField(strTableName, "PartsDiscount")

            NumericField(strTableName, "LaborDiscount")

            NumericField(strTableName, "ProductDiscount")

            NumericField(strTableName, "ServiceDiscount")

            NumericField(strTableName, "OtherDiscount")

            ' The image-name columns in this table are memo columns; in CustomersItems and
            ' CustomersVehiclesImagesSr the same kind of column is requested as text of width 250.
            MemoField(strTableName, "ImageName")

            TextField(strTableName, "Gender", 50)

            BooleanField(strTableName, "EnableApptMessage")

            MemoField(strTableName, "ApptMessage")

            NumericField(strTableName, "LoyaltyPoints")

            TextField(strTableName, "AppID", 20)

            BooleanField(strTableName, "Upload")

            BooleanField(strTableName, "Uploaded")

            MemoField(strTableName, "ImageNameMain")

            MemoField(strTableName, "ImageNameBefore")

            MemoField(strTableName, "ImageNameAfter")

            BooleanField(strTableName, "EnableCustomerApptMsg")

            MemoField(strTableName, "CustomerApptMessage")

            ' AgeGroup and SkinType are requested as narrower text columns, with a width of 20
            ' instead of 50.
            TextField(strTableName, "AgeGroup", 20)

            TextField(strTableName, "SkinType", 20)

            DateField(strTableName, "FirstVisit")

            DateField(strTableName, "LastVisit")

            NumericField(strTableName, "IdentificationNumber")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the SalesContactsMainSd table, whose columns reuse CustomersMain names and widths
    ''' for the contact and address subset. Notes is requested through MemoField here, whereas
    ''' CustomersMain uses Comments for that purpose.
    ''' </summary>
    Public Sub SalesContactsMainSd()
        Try
            Dim strTableName As String = "SalesContactsMainSd"

            CreateTable(strTableName)

            TextField(strTableName, "CompanyName", 50)

            TextField(strTableName, "FirstName", 50)

            TextField(strTableName, "LastName", 50)

            TextField(strTableName, "FullName", 100)

            TextField(strTableName, "Category", 50)

            TextField(strTableName, "HomePhone", 50)

            TextField(strTableName, "WorkPhone", 50)

            TextField(strTableName, "CellPhone", 50)

            TextField(strTableName, "Pager", 50)

            TextField(strTableName, "ContactPhone", 50)

            TextField(strTableName, "Street", 50)

            TextField(strTableName, "City", 50)

            TextField(strTableName, "State", 50)

            TextField(strTableName, "PostalCode", 50)

            TextField(strTableName, "Email", 50)

            MemoField(strTableName, "Notes")

            TextField(strTableName, "CityStateZip", 150)

            TextField(strTableName, "ReferredBy", 50)

            MemoField(strTableName, "Website")

            TextField(strTableName, "Gender", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the SalesContactsNotesSd table with the same first four columns, in the same order,
    ''' as CustomersNotes, but without NoteType or AppID.
    ''' </summary>
    Public Sub SalesContactsNotesSd()
        Try
            Dim strTableName As String = "SalesContactsNotesSd"

            CreateTable(strTableName)

            DateField(strTableName, "DateEntered")

            NumericField(strTableName, "CustomerID")

            TextField(strTableName, "Subject", 50)

            MemoField(strTableName, "Details")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' CustomerNotes is a different table-name string from CustomersNotes above, differing by one
    ''' letter, so the two Subs request two separate tables with the same column names.
    ''' </summary>
    Public Sub CustomerNotes()
        Try
            Dim strTableName As String = "CustomerNotes"

            CreateTable(strTableName)

            DateField(strTableName, "DateEntered")

            NumericField(strTableName, "CustomerID")

            TextField(strTableName, "Subject", 50)

            MemoField(strTableName, "Details")

            TextField(strTableName, "NoteType", 50)

            TextField(strTableName, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CustomersVehicles table, keyed by both OnlineCustID and CustomerID, followed by
    ''' descriptive text columns, memo columns and boolean flags.
    ''' </summary>
    Public Sub CustomersVehicles()
        Try
            Dim strTableName As String = "CustomersVehicles"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")

            NumericField(strTableName, "CustomerID")

            ' VehicleYear and ManufactureDate are requested as text of width 50, while Mileage
            ' below is the only numeric descriptive column in this table.
            TextField(strTableName, "VehicleYear", 50)

            TextField(strTableName, "Make", 50)

            TextField(strTableName, "Model", 50)

            TextField(strTableName, "ManufactureDate", 50)

            TextField(strTableName, "BodyType", 50)

            TextField(strTableName, "Engine", 50)

            TextField(strTableName, "LicensePlate", 50)

            NumericField(strTableName, "Mileage")

            TextField(strTableName, "VIN", 50)

            ' YearMakeModel uses the same width of 50 as its three parts, so it can hold only as
            ' much text as any one of them.
            TextField(strTableName, "YearMakeModel", 50)

            MemoField(strTableName, "Notes")

            MemoField(strTableName, "ImageName")

            TextField(strTableName, "Transmission", 50)

            TextField(strTableName, "AppID", 20)

            BooleanField(strTableName, "Upload")

            BooleanField(strTableName, "Uploaded")

            TextField(strTableName, "Color", 50)

            TextField(strTableName, "GVW", 50)

            TextField(strTableName, "Brakes", 50)

            TextField(strTableName, "Steering", 50)

            ' The two tire-pressure columns get width 5, the narrowest text width requested
            ' anywhere in this module.
            TextField(strTableName, "TirePressureFront", 5)

            TextField(strTableName, "TirePressureRear", 5)

            BooleanField(strTableName, "AirConditioning")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the CustomersVehiclesImagesSr table, which carries two numeric keys, a title of
    ''' width 150, an image name of width 250 and a boolean MainImage flag.
    ''' </summary>
    Public Sub CustomersVehiclesImagesSr()
        Try
            Dim strTableName As String = "CustomersVehiclesImagesSr"

            CreateTable(strTableName)

            NumericField(strTableName, "CustomerID")

            NumericField(strTableName, "CustomerVehicleID")

            TextField(strTableName, "ImageTitle", 150)

            TextField(strTableName, "ImageName", 250)

            BooleanField(strTableName, "MainImage")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the DepartmentsMain table with an entry date, a name of width 50 and an AppID of
    ''' width 20.
    ''' </summary>
    Public Sub DepartmentsMain()
        Try
            Dim strTableName As String = "DepartmentsMain"

            CreateTable(strTableName)

            DateField(strTableName, "DateEntered")

            TextField(strTableName, "DepartmentName", 50)

            TextField(strTableName, "AppID", 20)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the EmployeesComments table with only a numeric OrderID and a memo column.
    ''' </summary>
    Public Sub EmployeesComments()
        Try
            Dim strTableName As String = "EmployeesComments"

            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")

            MemoField(strTableName, "TechComments")

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the EmployeesMain table, the longest list in this module. It covers identity and
    ''' contact columns, pay columns, per-suffix notebook sort orders and inclusion flags, a weekly
    ''' schedule, and licence and emergency-contact columns. As elsewhere, one exception ends the
    ''' list at that point.
    ''' </summary>
    Public Sub EmployeesMain()
        Try
            Dim strTableName As String = "EmployeesMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID")

            TextField(strTableName, "FirstName", 50)

            TextField(strTableName, "MiddleInitial", 50)

            TextField(strTableName, "LastName", 50)

            TextField(strTableName, "FullName", 50)

            TextField(strTableName, "Address", 50)

            TextField(strTableName, "City", 50)

            TextField(strTableName, "State", 50)

            TextField(strTableName, "PostalCode", 50)

            TextField(strTableName, "Category", 50)

            MemoField(strTableName, "FullAddress")

            TextField(strTableName, "HomePhone", 50)

            TextField(strTableName, "CellPhone", 50)

            TextField(strTableName, "Email", 50)

            BooleanField(strTableName, "EnableOnline")

            ' Each commission column is requested through NumericField and then immediately passed
            ' to ChangeNumericScale. The numeric call comes first so that the scale change is
            ' always issued for a column that has already been requested.
            NumericField(strTableName, "ServiceCommission")

            ChangeNumericScale(strTableName, "ServiceCommission")

            NumericField(strTableName, "ProductCommission")

            ChangeNumericScale(strTableName, "ProductCommission")

            MemoField(strTableName, "ImageName")

            TextField(strTableName, "Password", 50)

            TextField(strTableName, "TechPassword", 50)

            TextField(strTableName, "LoginID", 50)

            TextField(strTableName, "SocialSecurityNumber", 50)

            ' AppID is requested with width 50 in this table, compared with 20 in the other tables
            ' that carry it.
            TextField(strTableName, "AppID", 50)

            TextField(strTableName, "PIN", 50)

            TextField(strTableName, "XChargeMerchantID", 50)

            BooleanField(strTableName, "Inactive")

            DateField(strTableName, "BirthDate")

            DateField(strTableName, "HireDate")

            DateField(strTableName, "TerminationDate")

            DateField(strTableName, "LastReviewDate")

            ' RegularPay, OvertimePay and Salary go through NumericField without a
            ' ChangeNumericScale call, unlike the two commission columns above.
            NumericField(strTableName, "RegularPay")

            NumericField(strTableName, "OvertimePay")

            NumericField(strTableName, "Salary")

            TextField(strTableName, "PayPeriod", 50)

            TextField(strTableName, "PayType", 50)

            TextField(strTableName, "Status", 50)

            TextField(strTableName, "Department", 50)

            ' The NotebookSortOrder numeric columns and the IncludeInApptNotebook boolean columns
            ' share two-letter suffixes. Each suffix pairs a sort order with an inclusion flag,
            ' though the calls for the two kinds are interleaved rather than adjacent.
            NumericField(strTableName, "NotebookSortOrderFa")

            NumericField(strTableName, "NotebookSortOrderSs")

            NumericField(strTableName, "NotebookSortOrderSa")

            NumericField(strTableName, "NotebookSortOrderBa")

            NumericField(strTableName, "NotebookSortOrderFo")

            NumericField(strTableName, "NotebookSortOrderAp")

            BooleanField(strTableName, "IncludeInApptNotebookSs")

            BooleanField(strTableName, "IncludeInApptNotebookSa")

            BooleanField(strTableName, "IncludeInApptNotebookAp")

            BooleanField(strTableName, "Upload")

            BooleanField(strTableName, "Uploaded")

            BooleanField(strTableName, "IncludeInApptNotebookSc")

            BooleanField(strTableName, "IncludeInApptNotebookBa")

            BooleanField(strTableName, "IncludeInApptNotebookFo")

            BooleanField(strTableName, "IncludeInApptNotebookSt")

            BooleanField(strTableName, "IncludeInApptNotebookSd")

            BooleanField(strTableName, "IncludeInApptNotebookAp")

            BooleanField(strTableName, "IncludeInApptNotebookFa")

            BooleanField(strTableName, "IncludeInApptNotebookSr")

            NumericField(strTableName, "NotebookSortOrderSc")

            NumericField(strTableName, "NotebookSortOrderSt")

            NumericField(strTableName, "NotebookSortOrderSd")

            NumericField(strTableName, "NotebookSortOrderSr")

            ' Each weekday gets a boolean Work flag followed by start and end times requested as
            ' text of width 10, in the order Sunday through Saturday.
            BooleanField(strTableName, "SundayWork")

            TextField(strTableName, "SundayStartTime", 10)

            TextField(strTableName, "SundayEndTime", 10)

            BooleanField(strTableName, "MondayWork")

            TextField(strTableName, "MondayStartTime", 10)

            TextField(strTableName, "MondayEndTime", 10)

            BooleanField(strTableName, "TuesdayWork")

            TextField(strTableName, "TuesdayStartTime", 10)

            TextField(strTableName, "TuesdayEndTime", 10)

            BooleanField(strTableName, "WednesdayWork")

            TextField(strTableName, "WednesdayStartTime", 10)

            TextField(strTableName, "WednesdayEndTime", 10)

            BooleanField(strTableName, "ThursdayWork")

            TextField(strTableName, "ThursdayStartTime", 10)

            TextField(strTableName, "ThursdayEndTime", 10)

            BooleanField(strTableName, "FridayWork")

            TextField(strTableName, "FridayStartTime", 10)

            TextField(strTableName, "FridayEndTime", 10)

            BooleanField(strTableName, "SaturdayWork")

            TextField(strTableName, "SaturdayStartTime", 10)

            TextField(strTableName, "SaturdayEndTime", 10)

            ' The Online schedule repeats the same three-column pattern per day as the block
            ' above, with "Online" inserted into each name, giving a separate set of columns.
            BooleanField(strTableName, "SundayOnlineWork")

            TextField(strTableName, "SundayOnlineStartTime", 10)

            TextField(strTableName, "SundayOnlineEndTime", 10)

            BooleanField(strTableName, "MondayOnlineWork")

            TextField(strTableName, "MondayOnlineStartTime", 10)

            TextField(strTableName, "MondayOnlineEndTime", 10)

            BooleanField(strTableName, "TuesdayOnlineWork")

            TextField(strTableName, "TuesdayOnlineStartTime", 10)

            TextField(strTableName, "TuesdayOnlineEndTime", 10)

            BooleanField(strTableName, "WednesdayOnlineWork")

            TextField(strTableName, "WednesdayOnlineStartTime", 10)

            TextField(strTableName, "WednesdayOnlineEndTime", 10)

            BooleanField(strTableName, "ThursdayOnlineWork")

            TextField(strTableName, "ThursdayOnlineStartTime", 10)

            TextField(strTableName, "ThursdayOnlineEndTime", 10)

            BooleanField(strTableName, "FridayOnlineWork")

            TextField(strTableName, "FridayOnlineStartTime", 10)

            TextField(strTableName, "FridayOnlineEndTime", 10)

            BooleanField(strTableName, "SaturdayOnlineWork")

            TextField(strTableName, "SaturdayOnlineStartTime", 10)

            TextField(strTableName, "SaturdayOnlineEndTime", 10)

            BooleanField(strTableName, "EnableOnline")

            TextField(strTableName, "Location", 50)

            TextField(strTableName, "JobTitle", 50)

            BooleanField(strTableName, "VehicleOperator")

            TextField(strTableName, "LicenseNumber", 50)

            TextField(strTableName, "OperatorClass", 50)

            ' LicenseRenewalDate is the only DateField in the licence group; LicenseNumber and
            ' OperatorClass are text of width 50.
            DateField(strTableName, "LicenseRenewalDate")

            ' The two emergency-contact names get width 75, wider than the 50 used for their phone
            ' columns.
            TextField(strTableName, "EmergencyContact1Name", 75)

            TextField(strTableName, "EmergencyContact1Phone", 50)

            TextField(strTableName, "EmergencyContact2Name", 75)

            TextField(strTableName, "EmergencyContact2Phone", 50)

            BooleanField(strTableName, "BoothRenter")

            ' This token column uses width 250, matching the widest text width used elsewhere for
            ' image names.
            TextField(strTableName, "PaymoverAccountToken", 250)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the EstimatesSymptoms table with a single text column of width 50.
    ''' </summary>
    Public Sub EstimatesSymptoms()
        Try
            Dim strTableName As String = "EstimatesSymptoms"

            CreateTable(strTableName)

            TextField(strTableName, "SymptomName", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the EstimatesItems table, which has two numeric keys, text item columns, numeric
    ''' quantity and hours, currency amounts, a memo and a condition column.
    ''' </summary>
    Public Sub EstimatesItems()

        Try


            Dim strTableName As String = "EstimatesItems"

            CreateTable(strTableName)

            NumericField(strTableName, "OrderID")

            NumericField(strTableName, "EstimatesInvoicesID")

            TextField(strTableName, "ItemType", 50)

            TextField(strTableName, "ItemCode", 50)

            TextField(strTableName, "ItemName", 50)

            ' Qty and LaborHours are numeric, while the price and tax amounts that follow go
            ' through CurrencyField.
            NumericField(strTableName, "Qty")

            NumericField(strTableName, "LaborHours")

            CurrencyField(strTableName, "SinglePrice")

            CurrencyField(strTableName, "TotalPrice")

            CurrencyField(strTableName, "Tax1")

            CurrencyField(strTableName, "Tax2")

            MemoField(strTableName, "Comments")

            ' PartCondition is requested only in this table; EstimatesItemsSd otherwise has the
            ' same columns in the same order but ends at Comments.
            TextField(strTableName, "PartCondition", 50)

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

    ''' <summary>
    ''' Requests the EstimatesItemsSd table with the same column list as EstimatesItems, minus
    ''' PartCondition, under a separate table name.
    ''' </summary>
    Public Sub EstimatesItemsSd()
        Try
            Dim strTableName As String = "EstimatesItemsSd"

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

        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

End Module
