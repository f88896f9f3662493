Imports System.Data.SqlServerCe

Partial Module modCheckTables

#Region "Security Settings Tables"

    ''' <summary>
    ''' Creates the staff permission table if it is missing, then adds one Boolean column per
    ''' permission. Most areas get a View and a Modify pair, but ClientIDView, FinancialReportsView
    ''' and OtherReportsView are view-only. Every call shares one Try, so an exception from any call
    ''' skips all later calls for this table. It is only logged, and the caller carries on.
    ''' </summary>
    Sub SecuritySettingsSs()
        Try
            Dim strTableName As String = "SecuritySettingsSs"

            ' The table has to exist before any column call below, because each field helper is
            ' given this same table name.
            CreateTable(strTableName)

            ' EmployeeID and LoginID come before all the permission flags. LoginID is text of
            ' length 50.
            NumericField(strTableName, "EmployeeID") 'Index 0
            TextField(strTableName, "LoginID", 50) 'Index 1

            ' Each permission is its own Boolean column. A new area needs a View call and, where
            ' edits are allowed, a Modify call in this list.
            BooleanField(strTableName, "AppointmentsView") 'Index 44
            BooleanField(strTableName, "AppointmentsModify") 'Index 45

            BooleanField(strTableName, "ClientsView") 'Index 46
            BooleanField(strTableName, "ClientsModify") 'Index 47

            BooleanField(strTableName, "ServicesView") 'Index 48
            BooleanField(strTableName, "ServicesModify") 'Index 49

            BooleanField(strTableName, "PackagesView") 'Index 50
            BooleanField(strTableName, "PackagesModify") 'Index 51

            BooleanField(strTableName, "EmployeesView") 'Index 52
            BooleanField(strTableName, "EmployeesModify") 'Index 53

            BooleanField(strTableName, "ProductsView") 'Index 54
            BooleanField(strTableName, "ProductsModify") 'Index 55

            BooleanField(strTableName, "SalesView") 'Index 56
            BooleanField(strTableName, "SalesModify") 'Index 57

            BooleanField(strTableName, "SuppliersView") 'Index 58
            BooleanField(strTableName, "SuppliersModify") 'Index 59

            BooleanField(strTableName, "ResourcesView") 'Index 60
            BooleanField(strTableName, "ResourcesModify") 'Index 61

            BooleanField(strTableName, "ResourceApptsView") 'Index 62
            BooleanField(strTableName, "ResourceApptsModify") 'Index 63

            BooleanField(strTableName, "ClientIDView") 'Index 64

            BooleanField(strTableName, "GiftCertsView") 'Index 65
            BooleanField(strTableName, "GiftCertsModify") 'Index 66

            BooleanField(strTableName, "MarketingView") 'Index 67
            BooleanField(strTableName, "MarketingModify") 'Index 68

            BooleanField(strTableName, "OnlineView") 'Index 69
            BooleanField(strTableName, "OnlineModify") 'Index 70

            BooleanField(strTableName, "FinancialReportsView") 'Index 71
            BooleanField(strTableName, "OtherReportsView") 'Index 72

            BooleanField(strTableName, "TanApptsView") 'Index 73
            BooleanField(strTableName, "TanApptsModify") 'Index 74

            BooleanField(strTableName, "TanSvcesView") 'Index 75
            BooleanField(strTableName, "TanSvcesModify") 'Index 76

            BooleanField(strTableName, "TanPkgsView") 'Index 77
            BooleanField(strTableName, "TanPkgsModify") 'Index 78

            BooleanField(strTableName, "TanBedsView") 'Index 79
            BooleanField(strTableName, "TanBedsModify") 'Index 80

            BooleanField(strTableName, "TanApptsView") 'Index 44
            BooleanField(strTableName, "TanApptsModify") 'Index 45

            BooleanField(strTableName, "TanSvcesView") 'Index 46
            BooleanField(strTableName, "TanSvcesModify") 'Index 47

            BooleanField(strTableName, "TanPkgsView") 'Index 48
            BooleanField(strTableName, "TanPkgsModify") 'Index 49

            BooleanField(strTableName, "TanBedsView") 'Index 50
            BooleanField(strTableName, "TanBedsModify") 'Index 51

        Catch ex As Exception
            ' GetCurrentMethod.Name gives this routine's own name, "SecuritySettingsSs". It is
            ' stored in a shared module variable, which the next routine that fails will
            ' overwrite.
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' The log line reads "modCheckTables: SecuritySettingsSs: ", then the exception
            ' message and a trailing space. Nothing is rethrown, so a failed table only shows up
            ' in the log.
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "ServiceCategoriesMain"

    ''' <summary>
    ''' Creates the service category table. Color is numeric, so a colour is stored as a number, not
    ''' as a name. AppID is text of length 20 here, while ServicePackagesMain gives its AppID length
    ''' 50.
    ''' </summary>
    Sub ServiceCategoriesMain()
        Try
            Dim strTableName As String = "ServiceCategoriesMain"

            CreateTable(strTableName)

            TextField(strTableName, "CategoryName", 50) 'Index 0
            NumericField(strTableName, "Color") 'Index 1
            TextField(strTableName, "AppID", 20) 'Index 2

        Catch ex As Exception
            ' As in every routine in this module, the logged name is the routine's own, here
            ' "ServiceCategoriesMain".
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "ServicePackagesContents"

    ''' <summary>
    ''' Creates the table that lists what each package contains. Each row pairs one ServicePackageID
    ''' with one ServiceID, both numeric, so a package of three services has three rows.
    ''' </summary>
    Sub ServicePackagesContents()
        Try
            Dim strTableName As String = "ServicePackagesContents"

            CreateTable(strTableName)

            ' If adding ServicePackageID throws, the Try ends, and ServiceID is not added either.
            NumericField(strTableName, "ServicePackageID") 'Index 0
            NumericField(strTableName, "ServiceID") 'Index 1

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "ServicePackagesMain"

    ''' <summary>
    ''' Creates the service package table, with columns for pricing, tax, appointment colours and
    ''' online booking.
    ''' </summary>
    Sub ServicePackagesMain()
        Try
            Dim strTableName As String = "ServicePackagesMain"

            CreateTable(strTableName)

            NumericField(strTableName, "OnlineCustID") 'Index 0
            TextField(strTableName, "ItemCode", 50) 'Index 1
            TextField(strTableName, "ItemName", 50) 'Index 2
            TextField(strTableName, "Category", 50) 'Index 3
            NumericField(strTableName, "ServiceID") 'Index 4
            NumericField(strTableName, "Duration") 'Index 5
            ' Price, SalePrice and NormalPrice are three separate currency columns. SaleStartDate
            ' and SaleEndDate, further down, are separate date columns.
            CurrencyField(strTableName, "Price") 'Index 6
            CurrencyField(strTableName, "SalePrice") 'Index 7
            CurrencyField(strTableName, "NormalPrice") 'Index 8
            TextField(strTableName, "CurrentPricingType", 20) 'Index 9
            MemoField(strTableName, "Notes") 'Index 10
            ' Tax1 and Tax2 are independent flags, so a package can carry both taxes, either one,
            ' or none.
            BooleanField(strTableName, "Tax1") 'Index 11
            BooleanField(strTableName, "Tax2") 'Index 12
            ' There are three separate colour columns, one each for Ss, Ba and Fo. These suffixes
            ' match the Settings2Ss, Settings2Ba and Settings2Fo tables below.
            NumericField(strTableName, "AppointmentsSsColor") 'Index 13
            NumericField(strTableName, "AppointmentsBaColor") 'Index 14
            NumericField(strTableName, "AppointmentsFoColor") 'Index 15
            TextField(strTableName, "AppID", 50) 'Index 16
            TextField(strTableName, "CurrentPricingType", 50) 'Index 17
            ' OnlineDuration is a numeric column apart from Duration, so the two values can
            ' differ.
            NumericField(strTableName, "OnlineDuration") 'Index 18
            DateField(strTableName, "SaleStartDate") 'Index 19
            DateField(strTableName, "SaleEndDate") 'Index 20

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "Settings2Ai"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Ai()
        ' Each Settings2 routine creates its own table and adds the same list of Memo columns: D1
        ' through XT5, then G5817. The list is copied into each routine, not shared. A column
        ' added to the common set has to be added in every Settings2 routine. Settings2Ss alone
        ' also has XT6 and XT7.
        Try
            Dim strTableName As String = "Settings2Ai"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            ' Every column in the Settings2 tables is a Memo field, so each holds long text, not a
            ' number or a flag.
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            ' G5817 is added last, after the XT series. Like every call here, it is skipped if an
            ' earlier call in this routine throws.
            MemoField(strTableName, "G5817") 'Index 92
        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Rh"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Rh()
        ' Same column list as Settings2Ai, for the Settings2Rh table.
        Try
            Dim strTableName As String = "Settings2Rh"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Fo"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Fo()
        ' Same column list as Settings2Ai, for the Settings2Fo table.
        Try
            Dim strTableName As String = "Settings2Fo"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Ho"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Ho()
        ' Same column list as Settings2Ai, for the Settings2Ho table.
        Try
            Dim strTableName As String = "Settings2Ho"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Qb"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Qb()
        ' Same column list as Settings2Ai, for the Settings2Qb table.
        Try
            Dim strTableName As String = "Settings2Qb"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2QI"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2QI()
        ' Same column list as Settings2Ai, for the Settings2QI table. The table name keeps its
        ' capital I.
        Try
            Dim strTableName As String = "Settings2QI"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Sa"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Sa()
        ' Same column list as Settings2Ai, for the Settings2Sa table.
        Try
            Dim strTableName As String = "Settings2Sa"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Sr"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Sr()
        ' Same column list as Settings2Ai, for the Settings2Sr table.
        Try
            Dim strTableName As String = "Settings2Sr"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Sc"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Sc()
        ' Same column list as Settings2Ai, for the Settings2Sc table.
        Try
            Dim strTableName As String = "Settings2Sc"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Sp"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Sp()
        ' Same column list as Settings2Ai, for the Settings2Sp table.
        Try
            Dim strTableName As String = "Settings2Sp"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


#End Region

#Region "Settings2Ss"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Ss()
        ' Same list as the other Settings2 routines, plus XT6 and XT7.
        Try
            Dim strTableName As String = "Settings2Ss"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90
            ' XT6 and XT7 exist only in this table. Code that reads these columns from any other
            ' Settings2 table will not find them.
            MemoField(strTableName, "XT6") 'Index 91
            MemoField(strTableName, "XT7") 'Index 92

            MemoField(strTableName, "G5817") 'Index 94

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "Settings2Rs"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Rs()
        ' Same column list as Settings2Ai, for the Settings2Rs table.
        Try
            Dim strTableName As String = "Settings2Rs"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "Settings2Ba"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Ba()
        ' Same column list as Settings2Ai, for the Settings2Ba table.
        Try
            Dim strTableName As String = "Settings2Ba"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

#Region "Settings2Fl"
    '/// The Settings2ss tables sit directly under the SettingsSs table. They will hold the more complex bar details.
    Sub Settings2Fl()
        ' Same column list as Settings2Ai, for the Settings2Fl table.
        Try
            Dim strTableName As String = "Settings2Fl"

            CreateTable(strTableName)

            '/// Add the extra information here that isn't in the Excel file yet.... add to the Excel file under "Extra" column
            MemoField(strTableName, "D1") 'Index 77
            MemoField(strTableName, "E2") 'Index 78
            MemoField(strTableName, "GD1") 'Index 79
            MemoField(strTableName, "LD") 'Index 80
            MemoField(strTableName, "LD1") 'Index 81
            MemoField(strTableName, "LD2") 'Index 82
            MemoField(strTableName, "LD3") 'Index 83
            MemoField(strTableName, "LD4") 'Index 84
            MemoField(strTableName, "UC") 'Index 85
            MemoField(strTableName, "XT") 'Index 86
            MemoField(strTableName, "XT2") 'Index 87
            MemoField(strTableName, "XT3") 'Index 88
            MemoField(strTableName, "XT4") 'Index 89
            MemoField(strTableName, "XT5") 'Index 90

            MemoField(strTableName, "G5817") 'Index 92

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region


#Region "SettingsAi"

    ''' <summary>
    ''' Creates the SettingsAi table of business settings: markup names, labor rates, printed
    ''' footers, document counters, print options and labor import options. As everywhere in this
    ''' module, a failure partway through leaves the later columns unadded until the next run
    ''' reaches them.
    ''' </summary>
    Sub SettingsAi()
        Try
            Dim strTableName As String = "SettingsAi"

            CreateTable(strTableName)

            ' OnlineCustID is numeric here, as it is in ServicePackagesMain.
            NumericField(strTableName, "OnlineCustID") 'Index 0
            ' There are five markup names, numbered 1 to 5, each text of length 50. No column
            ' exists for a sixth.
            TextField(strTableName, "Markup1Name", 50) 'Index 1
            TextField(strTableName, "Markup2Name", 50) 'Index 2
            TextField(strTableName, "Markup3Name", 50) 'Index 3
            TextField(strTableName, "Markup4Name", 50) 'Index 4
            TextField(strTableName, "Markup5Name", 50) 'Index 5
            ' Labor rates come in five pairs of a text name and a currency per-hour amount. For
            ' example, LaborRate3Name goes with LaborRate3PerHourAmt.
            TextField(strTableName, "LaborRate1Name", 50) 'Index 6
            CurrencyField(strTableName, "LaborRate1PerHourAmt") 'Index 7
            TextField(strTableName, "LaborRate2Name", 50) 'Index 8
            CurrencyField(strTableName, "LaborRate2PerHourAmt") 'Index 9
            TextField(strTableName, "LaborRate3Name", 50) 'Index 10
            CurrencyField(strTableName, "LaborRate3PerHourAmt") 'Index 11
            TextField(strTableName, "LaborRate4Name", 50) 'Index 12
            CurrencyField(strTableName, "LaborRate4PerHourAmt") 'Index 13
            TextField(strTableName, "LaborRate5Name", 50) 'Index 14
            CurrencyField(strTableName, "LaborRate5PerHourAmt") 'Index 15
            ' The footers are Memo fields, so no length is passed for them, unlike the Text
            ' fields.
            MemoField(strTableName, "EstimateFooter") 'Index 16
            MemoField(strTableName, "RepairOrderFooter") 'Index 17
            MemoField(strTableName, "InvoiceFooter") 'Index 18
            MemoField(strTableName, "ReceiptFooter") 'Index 19
            ' PrintReceipts and PrintInvoices are numeric, not Boolean, so each can hold more than
            ' two settings.
            NumericField(strTableName, "PrintReceipts") 'Index 20
            NumericField(strTableName, "PrintInvoices") 'Index 21
            BooleanField(strTableName, "UseCategories") 'Index 22
            BooleanField(strTableName, "PrintPartCondition") 'Index 23
            ' Four numeric document counters follow: one each for estimates, partial payments,
            ' repair orders and invoices.
            NumericField(strTableName, "CurrentEstimateNumber") 'Index 24
            NumericField(strTableName, "CurrentPartialPaymentNumber") 'Index 25
            NumericField(strTableName, "CurrentRepairOrderNumber") 'Index 26
            NumericField(strTableName, "CurrentInvoiceNumber") 'Index 27
            BooleanField(strTableName, "UseJobPacks") 'Index 28
            BooleanField(strTableName, "EnableOnlineRepairHistory") 'Index 29
            BooleanField(strTableName, "EnableOnlineRepairStatus") 'Index 30
            BooleanField(strTableName, "PrintPartNumbers") 'Index 31
            MemoField(strTableName, "RepairOrderMessage2") 'Index 32
            TextField(strTableName, "PrimaryPartsLocation", 50) 'Index 33
            MemoField(strTableName, "PaymentReceiptMessage") 'Index 34
            MemoField(strTableName, "CurrentPayReceiptMessage") 'Index 35
            TextField(strTableName, "PartLoc1", 50) 'Index 36
            TextField(strTableName, "GSTTPS", 50) 'Index 37
            ' PhoneNumOnOrders and LaborEstimating are numeric, not Boolean like the flags that
            ' follow them.
            NumericField(strTableName, "PhoneNumOnOrders") 'Index 38
            NumericField(strTableName, "LaborEstimating") 'Index 39
            BooleanField(strTableName, "ProcessCreditCards") 'Index 40
            BooleanField(strTableName, "QuickBooksExport") 'Index 41
            BooleanField(strTableName, "UpdateInventory") 'Index 42
            BooleanField(strTableName, "ValidateLogin") 'Index 43
            TextField(strTableName, "AdminPassword", 50) 'Index 44
            DateField(strTableName, "AdminPasswordLastUpdated") 'Index 45
            BooleanField(strTableName, "ImportLaborTax1") 'Index 46
            BooleanField(strTableName, "ImportLaborTax2") 'Index 47
            ' ImportLaborChoice is text of length 20.
            TextField(strTableName, "ImportLaborChoice", 20) 'Index 48
            ' The file location gets length 250, the longest text column in this module.
            TextField(strTableName, "ImportLaborFileLocation", 250) 'Index 49

        Catch ex As Exception
            modPublicVars.strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modCheckTables: " & modPublicVars.strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

#End Region

End Module
