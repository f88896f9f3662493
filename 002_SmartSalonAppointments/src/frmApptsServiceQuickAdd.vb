''' <summary>
''' Adds a service item from the appointments editor. On load it takes a row ID from GetMainID. On
''' save it checks the code and name, writes the service into the row with that ID using an UPDATE,
''' refreshes frmApptsEdit's service list and closes. booPassValidations is shared state:
''' Validations sets it, WriteData clears it on failure, and the save handler reads it after each
''' step, so Validations must run before WriteData.
''' </summary>
Public Class frmApptsServiceQuickAdd

    Private intItemID As Integer
    Private strSQL As String

    Private booPassValidations As Boolean

    Private Sub frmApptsServiceQuickAdd_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.CancelButton = btnClose
        ClearFields()
        Me.Text = "Add Service"
        ' Taken once per load; WriteData updates the row with this ID rather than inserting a new
        ' one.
        intItemID = GetMainID("ItemsMain" & strPublicAppInitials, "ItemName")
        PopulateDuration()
    End Sub
    Private Sub ClearFields()
        txtItemCode.Text = ""
        txtItemName.Text = ""
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSaveAndClose_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAndClose.Click
        Validations()
        If booPassValidations = True Then
            ' WriteData shows its own error and clears booPassValidations when the row was not
            ' saved; the dialog then stays open with the entry.
            WriteData()
            If booPassValidations = False Then Exit Sub
            PauseTime(2)
            frmApptsEdit.PopulateServices()
            ClearFields()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks fields in order and stops at the first empty one, so only one message shows; text of
    ''' only spaces counts as empty.
    ''' </summary>
    Private Sub Validations()
        booPassValidations = True

        If txtItemCode.Text.Trim = "" Then
            booPassValidations = False
            MsgBox("Invalid Item Code.")
            Return
        ElseIf txtItemName.Text.Trim = "" Then
            booPassValidations = False
            MsgBox("Invalid Item Name.")
            Return
        Else

        End If
    End Sub
    Private Sub WriteData()
        Dim objConnection As New SqlServerCe.SqlCeConnection(strPublicConnectionString)
        Try
            objConnection.Open()
            Dim objCommand As SqlServerCe.SqlCeCommand

            '----Null values are represented by 0 for Integer, Date.MinValue for Date and String.Empty for Text columns---
            strSQL = "Update ItemsMain" & strPublicAppInitials & " SET "
            strSQL = strSQL & "ItemType='Services', "
            strSQL = strSQL & "ItemCode=@ItemCode, "
            strSQL = strSQL & "CategoryID=0, " 'Note for now we are just going to put everything in one category.
            strSQL = strSQL & "ItemName=@ItemName, "
            strSQL = strSQL & "Appointments" & strPublicAppInitials & "Color=0, "
            strSQL = strSQL & "Notes='', "
            ' Val turns non-numeric combo text into 0, so empty text stores 0 while "45" stores
            ' 45.
            strSQL = strSQL & "OnlineDuration=" & Val(cmbDuration.Text) & ", "
            strSQL = strSQL & "AppID='" & WriteAppID(("ItemsMain" & strPublicAppInitials), intItemID) & "' "
            strSQL = strSQL & "where ID=" & intItemID
            objCommand = New SqlServerCe.SqlCeCommand(strSQL, objConnection)
            ' Code and name are bound as parameters, so quotes in typed text can't break the
            ' statement, unlike values built into the SQL string.
            objCommand.Parameters.AddWithValue("@ItemCode", txtItemCode.Text)
            objCommand.Parameters.AddWithValue("@ItemName", txtItemName.Text)
            objCommand.ExecuteNonQuery()
            objConnection.Close()

        Catch ex As Exception
            ' The Try path's Close is skipped when an exception is thrown, so the connection is
            ' closed here too.
            objConnection.Close()
            booPassValidations = False
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub PopulateDuration()
        Dim intDuration As Integer

        ' Clearing first keeps repeated loads from duplicating entries.
        cmbDuration.Items.Clear()
        intDuration = 15
        ' Adds 15 through 240 in steps of 15, which is 16 entries; the loop ends when intDuration
        ' reaches 255.
        Do Until intDuration > (60 * 4)
            cmbDuration.Items.Add(intDuration)
            intDuration += 15
        Loop
    End Sub
End Class
