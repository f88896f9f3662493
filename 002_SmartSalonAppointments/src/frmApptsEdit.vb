' Collects a client name, one service and a duration for a new appointment, and on save writes one
' appointment record using values kept on frmApptsMain, which this form both reads and fills.
' Loading resets the main form's add fields, fills the service list from the items table, removes
' services excluded for the employee of the current room, and builds the duration list. Choosing a
' service looks up its stored duration and pushes it into the duration box and
' frmApptsMain.intDurationAdd. Saving must run Validations, then GetServiceIDs, then WriteAppt,
' because WriteAppt reads the IDs and name that GetServiceIDs stores on the main form. Every close
' clears the inputs and refreshes the main grid.
Imports System.Drawing
Public Class frmApptsEdit
    Public strDuration As String
    Public strName As String
    Public strStartingID As String
    Public strCustomerName As String
    Public strClientFirstName As String
    Public strClientLastName As String
    Public strClientFullName As String
    Public strCustomerAddFirstName As String
    Public strCustomerAddLastName As String
    Public intLength As Integer
    Public intLengthTime As Integer
    Public intNameCounter As Integer
    Public intPosition As Integer
    Dim strLabelTime As String
    Dim strAssignedColor As String
    Dim strTypeOfDuration As String
    Dim booSchedPastEndOfDay As Boolean
    Dim booModifiedDuration As Boolean
    Dim booPassServiceBoxValidation As Boolean
    Dim booPassRecurButtonValidation As Boolean
    Dim booAllCategories As Boolean
    ''' <summary>
    ''' Set by Validations and read right after it by the save handler; False keeps the form open
    ''' without writing anything.
    ''' </summary>
    Dim booPassValidations As Boolean
    Public booFromSchedTimeEdit As Boolean
    Public booCheckIfScheduled As Boolean
    Public booAlreadyScheduled As Boolean
    Public booContinueAndUpdate As Boolean
    Dim dtEditStartDate As DateTime
    Dim strEditStartTime As String
    Dim strEditClientID As String
    Dim strEditClientName As String
    Dim strEditEmployeeName As String
    Dim strEditPhone As String
    Dim strEditServiceDescription1 As String
    Dim strEditServiceDescription2 As String
    Dim strEditServiceDescription3 As String
    Dim strEditServiceDescription4 As String
    Dim strEditServiceDescription5 As String
    Dim strEditServiceDescDisplay As String
    Dim strEditCellColor As String
    Dim intEditDuration As Integer
    Dim strEditCustomerArrived As String
    Dim strEditSchedType As String
    Dim strEditDeleted As String
    Dim strEditSentReminderEmail As String
    Dim strEditRefID As String
    Dim strEditServiceCategory As String
    Public strFirstName As String
    Public strLastName As String

#Region "Events"
    ''' <summary>
    ''' Runs on every way out, including save, set-time-off and Escape (CancelButton is btnClose),
    ''' so the main grid is refreshed after each.
    ''' </summary>
    Private Sub frmApptsEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearFields()
        frmApptsMain.RefreshGrid()
    End Sub
    Private Sub frmApptsEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CancelButton = btnClose
        ' Zeroing the main form's add IDs first keeps a previous add's service or customer from
        ' carrying into this one.
        InitializeVars()
        PopulateLabel()
        PopulateServices()
        Call RemoveExcludedServices() 'populate services, but don't list the ones from the exclusions list
        PopulateDuration()
        ' Set directly so Validations sees 15 minutes even if the user never changes the duration
        ' box.
        frmApptsMain.intDurationAdd = 15
        cmbDuration.Text = "15"
        ' Any value other than "Add" gets the edit title.
        If frmApptsMain.strButtonClicked = "Add" Then
            Me.Text = "Add an appointment"
        Else
            Me.Text = "Edit an appointment"
        End If
    End Sub
    Private Sub PopulateLabel()
        lblMsg.Text = ""
        lblMsg.Text += "Enter client first and last name. Then choose a service."
        lblMsg.Text += "If no services are listed, click the New Service button to create a service."

    End Sub
    ''' <summary>
    ''' Adds the Integers 15, 30, ... 240, which is 16 choices from a quarter hour up to four hours.
    ''' </summary>
    Private Sub PopulateDuration()
        cmbDuration.Items.Clear()
        For intTemp As Integer = 15 To 240 Step 15
            cmbDuration.Items.Add(intTemp)
        Next
    End Sub
    Private Sub btnCategoryReference_Click()
        frmApptsCategoryReference.ShowDialog()
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' If any check fails the form stays open and nothing is written.
    ''' </summary>
    Private Sub btnSaveAndClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        Call Validations()
        If booPassValidations = False Then Exit Sub
        Call GetServiceIDs()
        Call WriteAppt()


        Me.Close()
    End Sub
    ''' <summary>
    ''' Drops and recreates this login's temporary services table, then reloads the service list
    ''' with the exclusions removed again, so an item added through the quick add window shows up.
    ''' </summary>
    Public Sub PopulateWithoutServiceExclusions()
        PublicDropTable("tmpApptServices" & strPublicLoginID)
        CreateTable()
        PopulateServices()
        Call RemoveExcludedServices() 'populate services, but don't list the ones from the exclusions list
    End Sub
#End Region


    Private Sub CreateTable()
        'This is needed when clicking on the new button and a new item was added via the quick add window
        Dim conn As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
        Try
            conn.Open()
            Dim strSQL As String
            ' The table name carries strPublicLoginID, so each login works with its own copy.
            strSQL = "CREATE TABLE tmpApptServices" & strPublicLoginID & " ("
            strSQL += " ID numeric, "
            strSQL += " ItemName text(50)"
            strSQL += ")"
            Dim cmd As New SqlServerCe.SqlCeCommand(strSQL, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            ' A failure, such as the table already existing, is logged and otherwise ignored.
            conn.Close()
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError("modUtils:" & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Each ServiceID excluded for the current room's employee is turned into a name and removed
    ''' from the list by matching that name; a name not in the list leaves it unchanged.
    ''' </summary>
    Sub RemoveExcludedServices()
        Try
            Dim strServiceName As String = ""
            'Get the services to exclude from the list
            Dim strSQLServiceExlusion As String = "select * from EmployeesServiceExclusions where EmployeeID=" & GetEmployeeID(frmApptsMain.strRoom)
            Dim connServiceExlusion As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
            connServiceExlusion.Open()
            Dim cmdServiceExlusion As New SqlServerCe.SqlCeCommand(strSQLServiceExlusion, connServiceExlusion)
            Dim readerServiceExlusion As SqlServerCe.SqlCeDataReader = cmdServiceExlusion.ExecuteReader
            While readerServiceExlusion.Read
                strServiceName = GetServiceName(readerServiceExlusion("ServiceID"))
                ' Plain services were added as their ItemName values, so the match is by equality
                ' with that string.
                cmbService1.Items.Remove(strServiceName)
            End While
            readerServiceExlusion.Close()
            connServiceExlusion.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the list in two passes, services first and then service packages, each sorted by name;
    ''' each pass has its own error handler, so a failure in one does not stop the other.
    ''' </summary>
    Public Sub PopulateServices()
        'Service 1
        cmbService1.Items.Clear()
        'First Pass: Select Services
        Try
            ' LIKE with wildcards on both sides matches any row whose AppID contains
            ' strPublicAppID.
            Dim strSQL As String = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where AppID LIKE '%" & strPublicAppID & "%' and ItemType='Services' order by ItemName"
            Dim conn As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
            conn.Open()
            Dim cmd As New SqlServerCe.SqlCeCommand(strSQL, conn)
            Dim reader As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
            While reader.Read
                cmbService1.Items.Add(reader("ItemName"))
            End While
            reader.Close()
            conn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        'Second Pass: Select Service Packages
        Try
            Dim strSQL As String = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where AppID LIKE'%" & strPublicAppID & "%' and ItemType='Service Packages' order by ItemName"
            Dim conn As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
            conn.Open()
            Dim cmd As New SqlServerCe.SqlCeCommand(strSQL, conn)
            Dim reader As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
            While reader.Read
                ' Packages go in as VDPair objects holding the ID and name, unlike services, which
                ' go in as bare names.
                cmbService1.Items.Add(New VDPair(reader("ID"), reader("ItemName")))
            End While
            reader.Close()
            conn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the flag False and warns when no service text is chosen.
    ''' </summary>
    Private Sub RecurButtonValidation()
        booPassRecurButtonValidation = True
        If cmbService1.Text = "" Then
            booPassRecurButtonValidation = False
            MsgBox("Please choose at least 1 service.")
            Exit Sub
        End If

    End Sub
    Private Sub WriteAppt()
        ' Builds a note such as "9:30 AM" (short time pattern, culture dependent) followed by the
        ' client text and the service name.
        Dim strFullNote As String = frmApptsMain.dtStartTime.ToString("t") & " " & txtCustomerName.Text & " " & frmApptsMain.strService1NameAdd

        frmApptsMain.booLoadAddForm = False
        frmApptsMain.strClientName = txtCustomerName.Text
        ' Each save gets a fresh reference ID, kept on the main form along with the client name.
        frmApptsMain.strRefID = CreateUniqueID()
        If frmApptsMain.strButtonClicked = "Add" Then
            ' A record is inserted only when the main form's button state is "Add"; the duration
            ' passed is Val of the duration box, not intDurationAdd.
            InsertApptRecord(False, frmApptsMain.dtStartDate, frmApptsMain.dtStartTime, frmApptsMain.intCustomerIDAdd, txtCustomerName.Text, frmApptsMain.strRoom, frmApptsMain.intEmployeeID, GetCustomerContactPhone(frmApptsMain.intCustomerIDAdd), GetCategoryColor(frmApptsMain.intServiceCategory1ID), Val(cmbDuration.Text), 0, "Normal", 0, 0, frmApptsMain.strRefID, frmApptsMain.intServiceCategory1ID, DateTime.Now, frmApptsMain.intService1IDAdd, frmApptsMain.strService1NameAdd, 0, "", 0, "", 0, "", 0, "", 0, 0, 0, 0, 0, strFullNote)
            PauseTime(1)
        End If
    End Sub
    Private Sub ReadData()
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so the user sees one message at a time;
    ''' in edit mode only the first duration check applies.
    ''' </summary>
    Private Sub Validations()

        booPassValidations = True
        If frmApptsMain.intDurationAdd < 1 Then
            booPassValidations = False
            MsgBox("Invalid Duration.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmApptsMain.strButtonClicked = "Add" Then
            If Trim(Me.txtCustomerName.Text) = "" Then
                booPassValidations = False
                MsgBox("Invalid Client.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(Me.cmbService1.Text) = "" Then
                booPassValidations = False
                MsgBox("Invalid Service 1.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Val reads leading digits, so "abc" gives 0 and is rejected, while "30 min" gives 30
            ' and passes.
            If Val(Me.cmbDuration.Text.Trim) = 0 Then
                booPassValidations = False
                MsgBox("Invalid Duration.", MsgBoxStyle.Information)
                Exit Sub
            End If
        ElseIf frmApptsMain.strButtonClicked = "Edit" Then

        End If
    End Sub
    Private Sub GetServiceIDs()
        ' The service ID is looked up by the chosen name, and the category comes from that ID;
        ' WriteAppt uses the category for both the colour and the category column.
        frmApptsMain.intService1IDAdd = GetServiceID(cmbService1.Text)
        frmApptsMain.intServiceCategory1ID = GetCategoryIDFromServiceID(frmApptsMain.intService1IDAdd)
        frmApptsMain.strService1NameAdd = cmbService1.Text
    End Sub
    Private Sub InitializeVars()
        frmApptsMain.intCustomerIDAdd = 0
        frmApptsMain.intService1IDAdd = 0
        frmApptsMain.strService1NameAdd = ""

    End Sub
    Private Sub ClearFields()
        txtCustomerName.Text = ""
        cmbService1.Text = ""
    End Sub
    Private Sub btnSetTimeOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetTimeOff.Click
        'Use this when a time has to be locked off and another appointment cannot be scheduled there.
        If Val(cmbDuration.Text) = 0 Then
            MsgBox("Invalid Duration.")
            Exit Sub
        End If
        ' The flag is raised before SetTimeOff is called with the minutes; this form writes no
        ' appointment on this path.
        frmApptsMain.booSetTimeOff = True
        frmApptsMain.SetTimeOff(Val(cmbDuration.Text))
        Me.Close()
    End Sub
    Private Sub btnCategoryReference_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategoryReference.Click
        frmApptsCategoryReference.ShowDialog()
    End Sub
    Private Sub ParseName(ByVal NameToParse As String)
        '----- This procedure takes in the first and last name from the add time form, and splits it apart
        ' so that the information can added to the database
        Try
            ' Splits on single spaces: "Ann Lee" gives Ann and Lee, a third word is dropped, and a
            ' single word throws on the second index, which is swallowed, so strLastName keeps its
            ' earlier value while strFirstName is updated.
            Dim strArray As String() = NameToParse.Split(" ".ToCharArray())
            strFirstName = strArray(0)
            strLastName = strArray(1)
        Catch ex As Exception
        End Try
    End Sub

#Region "Progress Bar"

#End Region

#Region "Pricing"
    Private Sub cmbDuration_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDuration.SelectedIndexChanged
        ' Shows minutes as hours, e.g. 90 gives "Length:1.5 hrs" and 45 gives "Length:0.75 hrs".
        lblTotalDuration.Text = "Length:" & CStr(Val(cmbDuration.Text) / 60) & " hrs"
        frmApptsMain.intDurationAdd = Val(cmbDuration.Text)
    End Sub
#End Region

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub btnNewService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewService.Click
        frmApptsServiceQuickAdd.ShowDialog()
    End Sub

    ''' <summary>
    ''' A blank selection is ignored; lookup errors are swallowed so the previous duration stays.
    ''' </summary>
    Private Sub cmbService1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbService1.SelectedIndexChanged
        Try
            If cmbService1.Text.Trim <> "" Then
                ' The Integer from the lookup becomes the box text, which may be a value outside
                ' the 15-minute list.
                cmbDuration.Text = GetServiceDuration(cmbService1.Text)
                lblTotalDuration.Text = "Length:" & CStr(Val(cmbDuration.Text) / 60) & " hrs"
                frmApptsMain.intDurationAdd = Val(cmbDuration.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 for a blank name and 15 when no row is found or the query fails; with several
    ''' items of the same name, the first row read wins.
    ''' </summary>
    Private Function GetServiceDuration(ByVal ServiceName As String) As Integer
        'This function takes the name of the service and returns the duration of that service.
        If ServiceName.Trim = "" Then Return 0
        Dim intDuration As Integer = 15
        Try
            Dim strSQL As String = "select ID, OnlineDuration from ItemsMain" & strPublicAppInitials & " where ItemName=@ItemName"
            Dim conn As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
            conn.Open()
            Dim cmd As New SqlServerCe.SqlCeCommand(strSQL, conn)
            cmd.Parameters.AddWithValue("@ItemName", cmbService1.Text)
            Dim reader As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then
                ' Concatenating with "" turns a null OnlineDuration into "", so Val yields 0 for
                ' it.
                intDuration = Val("" & reader("OnlineDuration"))
            End If
            reader.Close()
            conn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        Return intDuration
    End Function
End Class
