''' <summary>
''' Sets up shared run settings, makes sure a working SQL Server CE database can be opened, then
''' runs a long fixed sequence of per-table update routines and ends the process when they finish.
''' Nothing here catches exceptions, so an error in one routine keeps the routines after it from
''' running on that launch. The order on load matters: LoadPublicVars must fill
''' strPublicConnectionString before GetDB tests it. GetDB must succeed before UpdateDB runs any of
''' its routines. Because Load finishes with End, the process exits before the form is ever shown.
''' </summary>
Public Class frmMain

    Dim booPassValidations As Boolean


    ''' <summary>
    ''' Runs the whole job from the Load event. The End after UpdateDB terminates the application at
    ''' once, so no window stays open.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPublicVars()
        GetDB()
        UpdateDB()
        End
    End Sub

    ''' <summary>
    ''' Assigns the public variables that GetDB, ValidDBConnection and the update routines read. It
    ''' must run before any of them.
    ''' </summary>
    Private Sub LoadPublicVars()

        ' LOG FILE LOCATION
        strPublicLogFileLocation = "c:\SYSAFENApps\logs"
        ' Names the application for the shared log location set just above.
        strPublicAppName = "SYSAFEN Access Update DB Util"
        ' -----------------------------------------------------------------------
        'CONNECTION STRING 
        ' The database is encrypted and opened read-write with this password. Persist Security
        ' Info=False keeps the password out of the connection's ConnectionString once it is open.
        strPublicConnectionString = "Data Source=C:\SYSAFENApps\db\SYSAFENApps.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=read write;Persist Security Info=False;"

    End Sub

    ''' <summary>
    ''' Calls every table routine one after another in a fixed order, with no branching or checks
    ''' between them. Several are called more than once, such as SecuritySettingsSa, Settings2Qb and
    ''' EmployeePersonnelNotes. Any change to one of those routines takes effect on each of its
    ''' calls in the same run.
    ''' </summary>
    Private Sub UpdateDB()
        ' The first routine in the sequence. If a later routine depends on one that runs before
        ' it, it must stay below that routine in this list.
        Call SecuritySettingsSr()
        Call EstimatesInvoicesMainRh()
        Call OrdersMainRh()
        Call OrdersItemsRh()
        Call VehicleMakesModelsRh()
        Call SettingsRh()
        Call Settings2Rh()
        Call PurchaseOrdersMainSr()
        Call PurchaseOrdersItemsSr()
        Call SrTimeTransactions()
        Call PartsCategoriesSr()
        Call WorkDescriptionSr()
        Call OrdersMainSr()
        Call OrdersItemsSr()
        Call CustomersVehiclesImagesSr()
        Call SrToolsMain()
        Call ItemsMainSr()
        Call VehicleMakesModelsSr()
        Call SettingsSr()
        Call Settings2Sr()
        Call EstimatesInvoicesMainAi()
        Call SpTimeTransactions()
        Call SSRecurringAppointments()
        Call SsPaymentTechTransactions()
        Call OpenInvoicesItemsSa()
        Call OpenInvoicesMainSa()
        Call SsEmployeesServiceExclusions()
        Call SsResourceWaitingListMain()
        Call SsResourceAppointmentsMain()
        Call ResourcesMainSs()
        Call InvoicesItemsOpenSa()
        Call InvoicesMainOpenSa()
        Call SsRemindersMain()
        Call SsRemindersItems()
        Call InvoicesItemsAi()
        Call FaAppointmentsMain()
        Call ItemsMainFa()
        Call SettingsFa()
        Call ApAppointmentsMain()
        Call ItemsMainAp()
        Call SettingsAp()
        Call InvoicesMainAi()
        Call OrdersMainAi()
        Call OrdersItemsAi()
        Call VehicleMakesModelsAi()
        Call SymptomsMainSd()
        Call EstimatesInvoicesMainSd()
        Call EstimatesInvoicesItemsSd()
        Call ReceivablesPaymentsSd()
        Call ReceivablesMainSd()
        Call SalesTicketsMainSd()
        Call SalesTicketsItemsSd()
        Call JobsNotesSd()
        Call FuelLogSd()
        Call VehiclesMainSd()
        Call SdTimeTransactions()
        Call SalesContactsNotesSd()
        Call SalesContactsMainSd()
        Call EstimatesMainSd()
        Call EstimatesItemsSd()
        Call InvoicesMainSd()
        Call InvoicesItemsSd()
        Call JobsMainSd()
        Call JobsPhotosSd()
        Call SecuritySettingsSa()
        Call SecuritySettingsSs()
        Call OrdersMainSd()
        Call OrdersItemsSd()
        Call SdAppointmentsMain()
        Call SsTimeTransactions()
        Call ItemsMainSt()
        Call ItemsMainSd()
        Call ReceivablesPaymentsSt()
        Call ReceivablesMainSt()
        Call SalesTicketsMainSt()
        Call SalesTicketsItemsSt()
        Call TanningBedsSt()
        Call TanningPackagesSt()
        Call LiveTanningPackagesSt()
        Call StTanAppointmentsMain()
        Call SettingsSt()
        Call Settings2St()
        Call SettingsSp()
        Call SsTanAppointmentsMain()
        Call LiveTanningPackagesSs()
        Call TanningPackagesSs()
        Call TanningBedsSs()
        Call SaAppointmentsMain()
        Call SalesTicketsItemsSa()
        Call SalesTicketsMainSa()
        Call VehicleMakesModelsSa()
        Call JobPacksMainSa()
        Call JobPacksContentsSa()
        Call EmployeePersonnelNotes()
        Call PostCardsSa()
        Call BaysMainSa()
        Call AuthorizationsSa()
        Call VehicleMaintenanceSa()
        Call SettingsVehicleMaintSchedSa()
        Call TipsMainSs()
        Call DayCloseSs()
        Call ReservationsMainHo()
        Call UnitNumbersMainHo()
        Call UnitTypesMainHo()
        Call AppointmentsServices()
        Call CategoriesMainSc()
        Call CustomerItems()
        Call CustomersMain()
        Call CustomersNotes()
        Call CustomersVehicles()
        Call DepartmentsMain()
        Call EmployeesComments()
        Call EmployeesMain()
        Call EstimatesSymptoms()
        Call EstimatesItems()
        Call EstimatesMain()
        Call InvoicesSymptoms()
        Call InvoicesItems()
        Call InvoicesMain()
        Call GiftCertsMain()
        ' ItemsMain runs twice in a row here. SettingsAi, SettingsSa and SsAppointmentsMain are
        ' also repeated on adjacent lines further down.
        Call ItemsMain()
        Call ItemsMain()
        Call ItemsMainSalon()
        Call ItemsMakesModels()
        Call LiveGiftCerts()
        Call LiveLogins()
        Call OrdersDeposits()
        Call OrdersItems()
        Call OrdersMain()
        Call OrdersSymptoms()
        Call PostCardsMain()
        Call ProvidersMainSc()
        Call PurchaseOrdersItems()
        Call PurchaseOrdersMain()
        Call ReceivablesMain()
        Call ReceivablesPayments()
        Call SalesItems()
        Call SalesMain()
        Call SalesTicketsItemsSalon()
        Call SalesTicketsMainSalon()
        Call ScAppointmentsSc()
        Call SecuritySettingsSa()
        Call ServicePackagesContents()
        Call ServicePackagesMain()
        Call Settings2Ai()
        Call Settings2Qb()
        Call Settings2QI()
        Call Settings2Sa()
        Call Settings2Sc()
        Call Settings2Sp()
        Call Settings2Ss()
        Call SettingsAi()
        Call SettingsAi()
        Call SettingsMain()
        Call SettingsOnlineSa()
        Call SettingsOnlineSS()
        Call SettingsQi()
        Call SettingsQB()
        Call SettingsRepairStatus()
        Call SettingsRs()
        Call SettingsSa()
        Call SettingsSa()
        Call SettingsSc()
        Call SettingsSs()
        Call SettingsTC()
        Call SsAppointmentsMain()
        Call SsAppointmentsMain()
        Call SsAppointmentsDownloaded()
        Call SuppliersMain()
        Call SymptomsMain()
        Call TimeTransactions()
        Call VehiclesMakesModels()
        Call GiftCerting()
        Call TipsMain()
        Call WaitingListMain()
        Call WaitingListInService()
        Call BaAppointmentsMain()
        Call Settings2Ba()
        Call SettingsBa()
        Call BaAppointmentsOnline()
        Call Settings2Rs()
        Call CustomersItems()
        Call EquipmentTypesRs()
        Call ServiceCategoriesMain()
        Call Settings2Qb()
        Call Settings2Fo()
        Call SettingsFo()
        Call FoAppointmentsMain()
        Call Settings2Fl()
        Call SettingsFl()
        Call EmployeesServiceExclusions()
        Call SettingsLanguage()
        Call FleetVehiclesMain()
        Call PartsMainRs()
        Call FuelLogMain()
        Call FleetMaintenanceMain()
        Call FleetMaintenanceItems()
        ' This group of five SM routines runs again, in the same order, at the very end of the
        ' sequence.
        Call SMCollectionTemplates()
        Call SMInventory()
        Call SettingsSM()
        Call Settings2Sm()
        Call SMVendors()
        Call Settings2Ps()
        Call ItemsMainPs()
        Call SalesTicketsItemsPs()
        Call SalesTicketsMainPs()
        Call SettingsPs()
        Call InvoiceMainPs()
        Call ItemsMainFo()
        Call ItemsMainSa()
        Call OrdersItemsSa()
        Call OrdersMainSa()
        Call ReceivablesPaymentsSa()
        Call ReceivablesMainSa()
        Call EstimatesInvoicesMain()
        Call EstimatesInvoicesItems()
        Call LoyaltyPointsMainSs()
        Call LoyaltyPointsRedeemedSs()
        Call PurchaseOrdersMainSs()
        Call PurchaseOrdersItemsSs()
        Call SalesTicketsMainFo()
        Call SalesTicketsItemsFo()
        Call ReceivablesMainFo()
        Call ReceivablesMainSs()
        Call ReceivablesPaymentsFo()
        Call ReceivablesPaymentsSs()
        Call EstimatesInvoicesMainBa()
        Call EstimatesInvoicesMainSs()
        Call EstimatesInvoicesItemsBa()
        Call EstimatesInvoicesItemsSs()
        Call EstimatesInvoicesMainFo()
        Call EstimatesInvoicesItemsFo()
        Call ReturnsMainSs()
        Call ReturnsItemsSs()
        Call EmployeePersonnelNotes()
        Call Settings2Ho()
        Call SettingsHo()
        ' Repeats the earlier SMCollectionTemplates to SMVendors group exactly, so these five
        ' routines run twice per launch.
        Call SMCollectionTemplates()
        Call SMInventory()
        Call SettingsSM()
        Call Settings2Sm()
        Call SMVendors()

    End Sub

    ''' <summary>
    ''' Loops until ValidDBConnection reports success, showing the database selection form modally
    ''' after each failed check. A successful check is the only way out of the loop. Whatever the
    ''' dialog does must therefore lead to a connection string that opens, or the dialog keeps
    ''' reappearing.
    ''' </summary>
    Private Sub GetDB()
        Do While ValidDBConnection() = False
            frmToolsSelectSqlCEDatabase.ShowDialog()
        Loop
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean, which GetDB
    ''' compares with False. The result starts as True and becomes False only in the Catch block. In
    ''' practice, the check passes exactly when the connection opens and the query runs without
    ''' throwing.
    ''' </summary>
    Private Function ValidDBConnection()
        Dim MyConndb As SqlServerCe.SqlCeConnection
        Dim MyReaderdb As SqlServerCe.SqlCeDataReader
        Dim MyComdb As SqlServerCe.SqlCeCommand
        Dim SQLdb As String

        ValidDBConnection = True
        Try
            ' Querying SettingsMain means a file that opens but has no SettingsMain table with an
            ' ID column still fails the check. For example, a wrong password, a missing file or a
            ' missing table each raise an exception and give False.
            SQLdb = "Select ID from SettingsMain"
            MyConndb = New SqlServerCe.SqlCeConnection(strPublicConnectionString)
            MyConndb.Open()
            MyComdb = New SqlServerCe.SqlCeCommand(SQLdb, MyConndb)
            MyReaderdb = MyComdb.ExecuteReader()
            ' The result of Read is ignored. An empty SettingsMain table therefore still counts as
            ' a valid database; only the query's ability to run matters.
            If MyReaderdb.Read() Then
            End If
            MyReaderdb.Close()
            MyConndb.Close()

        Catch ex As Exception
            ' MyConndb is still Nothing if the connection constructor itself threw, for example on
            ' a malformed connection string. That is why it is tested before Close.
            If MyConndb IsNot Nothing Then MyConndb.Close()
            ValidDBConnection = False
        End Try

    End Function

End Class
