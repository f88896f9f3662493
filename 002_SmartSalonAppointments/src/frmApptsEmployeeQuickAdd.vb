''' <summary>
''' Collects a first and last name and saves them into an existing employee row in the EmployeesMain
''' table of a SQL Server Compact database. On load the form gets a row ID from GetMainID, and the
''' save updates that row rather than inserting one. Save and Close runs Validations and then
''' WriteData, which share booPassValidations: the check sets it, a failed write clears it, and the
''' form closes only if it is still True. Address, phone, work-hour and other listed columns are set
''' to empty strings or zero.
''' </summary>
Public Class frmApptsEmployeeQuickAdd
    Dim intEmployeeID As Integer
    Dim strSQL As String
    Dim booPassValidations As Boolean

    Private Sub frmApptsEmployeeQuickAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'closes this screen if you press the esc key
        CancelButton = btnClose

        ClearFields()

        Me.Text = "Add Employee"
        ' The ID is read once each time the form opens, and WriteData uses it both in the WHERE
        ' clause and in the WriteAppID call.
        intEmployeeID = GetMainID("EmployeesMain", "FullName")
    End Sub

    Private Sub ClearFields()
        txtFirstName.Text = ""
        txtLastName.Text = ""
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        'must first check validations boolean before saving
        Validations()

        ' On failure, of the check or of the save, the dialog stays open so the names can be
        ' corrected.
        If booPassValidations = True Then
            WriteData()
            If booPassValidations = True Then Me.Close()
        Else
            'do nothing
        End If
    End Sub
    Private Sub Validations()
        ' Reset to True on every call, so a failure from an earlier click does not block a later
        ' save.
        booPassValidations = True

        ' Trim makes a name of only spaces count as empty, and both names are required: a blank
        ' first or last name fails.
        If txtFirstName.Text.Trim = "" Or txtLastName.Text.Trim = "" Then
            booPassValidations = False
            MsgBox("Invalid Name.")
            Exit Sub
        End If
    End Sub

    Private Sub WriteData()
        'we need to write the AppID in the row so it can be ID'd later

        Dim cn As New System.Data.SqlServerCe.SqlCeConnection(strPublicConnectionString)
        Try
            Dim cmd As System.Data.SqlServerCe.SqlCeCommand
            cn.Open()

            strSQL = "Update EmployeesMain SET "
            strSQL = strSQL & "FirstName=@FirstName, "
            strSQL = strSQL & "LastName=@LastName, "
            Me.strSQL = strSQL & "FullName=@FullName, "
            strSQL = strSQL & "Address='', "
            strSQL = strSQL & "City='', "
            strSQL = strSQL & "State='', "
            strSQL = strSQL & "PostalCode='', "
            strSQL = strSQL & "Email='', "
            strSQL = strSQL & "HomePhone='', "
            strSQL = strSQL & "CellPhone='', "
            strSQL = strSQL & "XChargeMerchantID='', "
            strSQL += "AppID ='" & WriteAppID("EmployeesMain", intEmployeeID) & "', "
            ' The column name is built from strPublicAppInitials, so which notebook column gets 1
            ' depends on that public value.
            strSQL = strSQL & "IncludeInApptNotebook" & strPublicAppInitials & "=1, "
            strSQL = strSQL & "EnableOnline=0, "
            'Work hours
            strSQL = strSQL & "SundayStartTime= '',"
            strSQL = strSQL & "SundayEndTime= '',"
            strSQL = strSQL & "MondayStartTime= '',"
            strSQL = strSQL & "MondayEndTime= '',"
            strSQL = strSQL & "TuesdayStartTime= '',"
            strSQL = strSQL & "TuesdayEndTime= '',"
            strSQL = strSQL & "WednesdayStartTime= '',"
            strSQL = strSQL & "WednesdayEndTime= '',"
            strSQL = strSQL & "ThursdayStartTime= '',"
            strSQL = strSQL & "ThursdayEndTime= '',"
            strSQL = strSQL & "FridayStartTime= '',"
            strSQL = strSQL & "FridayEndTime= '',"
            strSQL = strSQL & "SaturdayStartTime= '',"
            strSQL = strSQL & "SaturdayEndTime= '',"
            strSQL = strSQL & "SundayWork = 0,"
            strSQL = strSQL & "MondayWork = 0,"
            strSQL = strSQL & "TuesdayWork = 0,"
            strSQL = strSQL & "WednesdayWork = 0,"
            strSQL = strSQL & "ThursdayWork = 0,"
            strSQL = strSQL & "FridayWork = 0,"
            strSQL = strSQL & "SaturdayWork = 0,"
            strSQL = strSQL & "ImageName='' "
            ' If no row has this ID, the UPDATE changes nothing and raises no error, so the dialog
            ' still closes.
            strSQL = strSQL + "where ID=" & intEmployeeID

            cmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@FirstName", txtFirstName.Text)
            cmd.Parameters.AddWithValue("@LastName", txtLastName.Text)
            ' The untrimmed text boxes are joined with one space; for example, "Ann" and "Lee"
            ' give "Ann Lee".
            cmd.Parameters.AddWithValue("@FullName", txtFirstName.Text & " " & txtLastName.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
            PauseTime(1)
        Catch ex As Exception
            ' The error is shown and the dialog stays open; the sort order is still refreshed.
            cn.Close()
            ' Clearing the flag here is what keeps btnSaveAndClose_Click from closing the form
            ' after a failed write.
            booPassValidations = False
            ' The name placed in the public variable is "WriteData", and it forms part of the
            ' logged message with the form name and the error text.
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name()
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
            MsgBox(ex.Message)
        End Try
        'update the sort order here
        UpdateEmployeeSortOrder()
    End Sub
End Class
