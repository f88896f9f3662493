Imports System.Data.SqlServerCe

Public Class frmServicesMod
    Dim intItemID As Integer
    Dim intCategoryID As Integer
    Dim booPassValidations As Boolean
    Public strImageName As String
    Public strContactPhone As String
    Public strColor As String
    Dim strSQL As String
    Dim cn As SqlCeConnection
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader
    Dim cb As SqlCeCommandBuilder
    ''' <summary>
    ''' Runs on every close, whether by Save or by Close, so the services list is refreshed even
    ''' when nothing was written.
    ''' </summary>
    Private Sub frmServicesMod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Populates the services list with the changes
        frmServicesMain.strSQL = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where ItemType='Services' order by ItemName"
        PauseTime(0)
        frmServicesMain.FillListBox()
    End Sub
    Private Sub frmServicesMod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Clear fields and combos
        ClearFields()
        'Make <<Cancel>> button work on form
        Me.CancelButton = btnClose
        'Delete blank records in the database
        frmServicesMain.DeleteBlankRecords()
        'Populate combos
        PopulateCombos()
        'If the user clicked Edit then populate the form fields and combos, if not then load the form for typical data entry
        If frmServicesMain.strButtonClicked = "Edit" Then
            Me.Text = "Edit Service"
            intItemID = frmServicesMain.intItemID
            If frmServicesMain.strButtonClicked = "Edit" Then ReadData()
        Else
            Me.Text = "Add Service"
            ' WriteData only issues an UPDATE, so saving a new service relies on a row with this
            ' ID already being in the table.
            intItemID = GetMainID("ItemsMain" & strPublicAppInitials & "", "ItemName")
        End If
    End Sub
    Private Sub ReadData()
        'Create the SQl Compact Edition database connection
        Dim cn As New SqlCeConnection(strPublicConnectionString)
        Try
            'Read data from the database
            strSQL = "SELECT * from ItemsMain" & strPublicAppInitials & " where ID=" & intItemID
            cn.Open()
            'Create SQL Compact Edition command object, set strSQL as the command
            Dim cmd As New SqlCeCommand(strSQL, cn)
            'Create a SQL Compact Edition data reader object to hold data from SQL Compact Edition database
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            'Display the record's data on the form
            If dr.Read Then
                ' A null in ItemCode, ItemName or Notes throws here. The Catch closes the connection
                ' and logs it, and the fields after it stay unfilled.
                txtItemCode.Text = dr("ItemCode")
                ' Only a non-null CategoryID is looked up by name; otherwise the combo keeps the
                ' blank set by ClearFields.
                If Not (IsDBNull(dr("CategoryID"))) Then
                    cmbCategory.Text = GetCategoryName(dr("CategoryID"))
                End If
                ' Prefixing "" turns a null duration into a blank box instead of an error.
                cmbOnlineDuration.Text = "" & dr("OnlineDuration")
                txtItemName.Text = dr("ItemName")
                txtNotes.Text = dr("Notes")
                strColor = dr("Appointments" & strPublicAppInitials & "Color")
                ' GetCategoryColor's result is read as an ARGB integer.
                PictureBox1.BackColor = Color.FromArgb(GetCategoryColor(dr("CategoryID")))
            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            cn.Close()
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    Private Sub WriteData()
        Try
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            ' The table name carries strPublicAppInitials, so each application writes to its own
            ' ItemsMain table.
            strSQL = "Update ItemsMain" & strPublicAppInitials & " SET "
            strSQL = strSQL & "ItemType='Services', "
            strSQL = strSQL & "ItemCode=@ItemCode, "
            strSQL = strSQL & "CategoryID=" & intCategoryID & ", "
            strSQL = strSQL & "Category=@Category, "
            strSQL = strSQL & "ItemName=@ItemName, "
            ' The colour column is set to 0 on every save; strColor is never written back.
            strSQL = strSQL & "Appointments" & strPublicAppInitials & "Color=0, "
            strSQL = strSQL & "Notes=@Notes, "
            ' Val takes the leading number of the text, so "90" writes OnlineDuration=90.
            strSQL = strSQL & "OnlineDuration=" & Val(cmbOnlineDuration.Text) & ", "
            ' The AppID value is placed inside single quotes in the statement.
            strSQL = strSQL + ("AppID='" & WriteAppID("ItemsMain" & strPublicAppInitials & "", intItemID) & "' ")
            strSQL = strSQL & "where ID=" & intItemID
            cmd = New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@ItemCode", txtItemCode.Text)
            cmd.Parameters.AddWithValue("@Category", cmbCategory.Text)
            cmd.Parameters.AddWithValue("@ItemName", txtItemName.Text)
            cmd.Parameters.AddWithValue("@Notes", txtNotes.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            cn.Close()
            booPassValidations = False
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        Validations()
        ' WriteData only runs when both the category check and the duration check have passed.
        ' A failed save clears booPassValidations, and the form stays open with the entry.
        If booPassValidations = True Then
            WriteData()
            If booPassValidations = False Then Exit Sub
            ClearFields()
            'Refresh the list in the main form
            frmServicesMain.FillListBox()
            'Close the form
            Me.Close()
        End If
    End Sub
    Private Sub ClearFields()
        ' A new service starts with a white colour until a category is read or chosen.
        strColor = "White"
        txtItemCode.Text = ""
        cmbCategory.Text = ""
        txtItemName.Text = ""
        txtNotes.Text = ""
    End Sub
    Private Sub Validations()
        strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
        booPassValidations = True
        'Validation to detect if the category name is invalid
        If Trim(cmbCategory.Text) <> "" And Trim(cmbCategory.Text) <> "Unknown" Then
            Try
                'Create SQL string
                strSQL = "SELECT ID, CategoryName from ServiceCategoriesMain where CategoryName=@CategoryName"
                'Create the SQl Compact Edition database connection
                Dim cn As New SqlCeConnection(strPublicConnectionString)
                cn.Open()
                'Create SQL Compact Edition command object
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@CategoryName", cmbCategory.Text)
                'Create a SQL Compact Edition data reader object to hold data from SQL Compact Edition database
                Dim dr As SqlCeDataReader = cmd.ExecuteReader
                'Check that the category exists
                If dr.Read() = False Then
                    dr.Close()
                    cn.Close()
                    booPassValidations = False
                    MsgBox("Invalid Category.  Please choose from the list of categories.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                dr.Close()
                cn.Close()
            Catch ex As Exception
                LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        End If
        'Validation to detect if the duration invalid
        If Val(cmbOnlineDuration.Text) = 0 Then
            booPassValidations = False
            MsgBox("Invalid Duration.")
            Exit Sub
        End If
    End Sub
    Private Sub PopulateCombos()
        strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
        booPassValidations = True
        'Populate the Category combobox
        Try
            'Create SQL string
            strSQL = "SELECT ID, CategoryName from ServiceCategoriesMain where AppID LIKE '%" & strPublicAppID & "%' order by CategoryName"
            'Create the SQl Compact Edition database connection
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            'Create SQL Compact Edition command object
            Dim cmd As New SqlCeCommand(strSQL, cn)
            'Create a SQL Compact Edition data reader object to hold data from SQL Compact Edition database
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            'Loop through the database records and populate conbo
            cmbCategory.Items.Clear()
            While dr.Read()
                ' Each item keeps the category ID as its value, which the selection handler reads
                ' back. Prefixing "" shows a null name as blank.
                cmbCategory.Items.Add(New VDPair(dr("ID"), "" & dr("CategoryName")))
            End While
            dr.Close()
            cn.Close()
        Catch ex As Exception
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        'Populate the Online Duration combobox
        cmbOnlineDuration.Items.Clear()
        Dim intAmount As Integer
        ' Gives 16 choices, from 15 minutes up to 4 hours.
        For intAmount = 15 To 240 Step 15
            cmbOnlineDuration.Items.Add(intAmount)
        Next
    End Sub
    Private Sub cmbCategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim strSQL As String = "select ID, Appointments" & strPublicAppInitials & "Color from ItemsMain" & strPublicAppInitials & " where AppID LIKE '%" & strPublicAppID & "%' and ItemType ='Services' and Category=@Category and ItemName <> @ItemName"
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@Category", cmbCategory.Text)
            cmd.Parameters.AddWithValue("@ItemName", txtItemName.Text)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then
                If IsDBNull(dr("Appointments" & strPublicAppInitials & "Color")) Then
                    strColor = "White"
                Else
                    PictureBox1.BackColor = dr("Appointments" & strPublicAppInitials & "Color")
                    strColor = dr("Appointments" & strPublicAppInitials & "Color")
                End If
            Else
                PictureBox1.BackColor = Color.FromName("White")
                strColor = "White"
            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    Private Sub txtItemCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.LostFocus
        ' Cleaned when the field loses focus, so the saved text is the cleaned text.
        txtItemCode.Text = RemoveIllegalCharacters(txtItemCode.Text)
    End Sub
    Private Sub txtItemName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemName.LostFocus
        txtItemName.Text = RemoveIllegalCharacters(txtItemName.Text)
    End Sub
    Private Sub cmbCategory_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategory.SelectedIndexChanged
        Try
            ' intCategoryID is only assigned here, so WriteData stores the ID of the category last
            ' picked from the list. Changing the typed text alone leaves it as it was.
            intCategoryID = CType(cmbCategory.SelectedItem, VDPair).Value
            ' IDs of zero or less leave the colour box as it was.
            If intCategoryID > 0 Then
                PictureBox1.BackColor = Color.FromArgb(GetCategoryColor(intCategoryID))
            End If
        Catch ex As Exception
            'This catches the error when filling the combo when a blank in the database creates an empty entry in the combo
        End Try
    End Sub
    Private Sub lblTotalDuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotalDuration.Click
    End Sub
    Private Sub cmbOnlineDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOnlineDuration.SelectedIndexChanged
        ' The minutes are shown as hours, so 90 shows "Length:1.5 hrs" and 15 shows "Length:0.25
        ' hrs".
        lblTotalDuration.Text = "Length:" & Val(cmbOnlineDuration.Text) / 60 & " hrs"
    End Sub
End Class
