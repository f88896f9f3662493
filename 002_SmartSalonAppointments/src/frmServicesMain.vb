' Maintains the list of items of one type (strPublicItemType) in the ItemsMain table, whose full
' name ends with strPublicAppInitials, through a SQL Server Compact connection. On load it deletes
' placeholder rows named with an asterisk plus the login ID, then fills the list box and the find
' combo with ID/name pairs sorted by name. Selecting an entry stores its ID and name in public
' fields and sets booGridClicked, which gates Edit, double-click and Delete. Add and Edit open
' frmServicesMod modally after setting strButtonClicked to the mode, leaving the selection in the
' public fields.
Imports System.IO
Imports System.Data.SqlServerCe
Public Class frmServicesMain
    ''' <summary>
    ''' ID of the selected entry, set in SelectedIndexChanged; DeleteItem deletes by this value.
    ''' </summary>
    Public intItemID As Integer
    Public strItemName As String
    ''' <summary>
    ''' Set to "Add", "Edit" or "Delete" just before the matching action runs.
    ''' </summary>
    Public strButtonClicked As String
    ''' <summary>
    ''' Becomes True only after selecting an entry whose ID is above zero; Add, Find and Delete
    ''' reset it to False.
    ''' </summary>
    Public booGridClicked As Boolean
    ''' <summary>
    ''' Holds the last query built by FillListBox or FillListBoxFind; the other database methods use
    ''' their own local strSQL.
    ''' </summary>
    Public strSQL As String

    Private Sub frmServicesMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Services Maintenance"
        ' Pressing Escape clicks btnClose.
        Me.CancelButton = btnClose
        booGridClicked = False
        btnEdit.Enabled = False
        strPublicStartupDir = Directory.GetCurrentDirectory()
        booGridClicked = False
        ' DeleteBlankRecords already calls FillListBox, so the list is loaded once there and again
        ' below.
        DeleteBlankRecords()
        PauseTime(0)
        strSQL = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where ItemType='" & strPublicItemType & "' order by ItemName"
        FillListBox()
        PopulateCombos()
    End Sub
    ''' <summary>
    ''' Reads the ID and name of each item of the current type, sorted by name; a Nothing item type
    ''' is sent as an empty string.
    ''' </summary>
    Sub FillListBox()
        ListBox1.Items.Clear()
        Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            strSQL = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where ItemType=@ItemType order by ItemName"
            Dim objDataReader As SqlCeDataReader
            objConnection.Open()
            Dim objCommand As SqlCeCommand = New SqlCeCommand(strSQL, objConnection)
            objCommand.Parameters.AddWithValue("@ItemType", If(strPublicItemType, String.Empty))
            objDataReader = objCommand.ExecuteReader
            Do While objDataReader.Read
                ' Each entry pairs the row ID with its name; SelectedIndexChanged reads the ID
                ' back through Value.
                ListBox1.Items.Add(New VDPair(objDataReader("ID"), CType(objDataReader("ItemName"), String)))
            Loop
            objDataReader.Close()
            objConnection.Close()
        Catch ex As Exception
            objConnection.Close()
            ' strPublicProcedureName is not set here, so the log shows whichever procedure last
            ' set it, such as DeleteBlankRecords during load.
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        If booGridClicked = False Then Exit Sub
        strButtonClicked = "Edit"
        frmServicesMod.ShowDialog()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' If nothing is selected, the cast yields Nothing and reading Value throws; the empty
            ' Catch then keeps the previous ID and flag.
            intItemID = CType(ListBox1.SelectedItem, VDPair).Value
            strItemName = ListBox1.Text
            ' An ID of zero or less leaves booGridClicked and btnEdit unchanged.
            If intItemID > 0 Then
                booGridClicked = True
                btnEdit.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes placeholder rows named "*" followed by the login ID, for example rows named "*7" for
    ''' login ID 7, then reloads the list.
    ''' </summary>
    Sub DeleteBlankRecords()
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            Dim strSQL As String = "DELETE from ItemsMain" & strPublicAppInitials & " where ItemName=@ItemName"
            Dim objCommand = New SqlCeCommand(strSQL, objConnection)
            objCommand.Parameters.AddWithValue("@ItemName", "*" & strPublicLoginID)
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()
            PauseTime(0)
            FillListBox()
        Catch ex As Exception
            objConnection.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        booGridClicked = False
        btnEdit.Enabled = False
        strButtonClicked = "Add"
        frmServicesMod.ShowDialog()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If booGridClicked = False Then Exit Sub
        strButtonClicked = "Edit"
        frmServicesMod.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If booGridClicked = False Then Exit Sub
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
        If booGridClicked = False Then Exit Sub
        strButtonClicked = "Delete"
        ' The prompt uses the text of the selected list entry.
        Dim Msg As String = "Delete Item " & ListBox1.Text & "?" & vbCrLf
        Dim result As DialogResult = MessageBox.Show(Msg, "", MessageBoxButtons.YesNo)
        If result.Equals(DialogResult.Yes) Then
            DeleteItem()
        End If
        ' Whether or not the user confirmed, the selection is cleared and the list reloaded, so
        ' Edit and Delete need a new selection.
        booGridClicked = False
        btnEdit.Enabled = False
        FillListBox()
    End Sub
    Private Sub DeleteItem()
        Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            Dim strSQL As String
            ' The row is chosen by intItemID from the last selection.
            strSQL = "DELETE from ItemsMain" & strPublicAppInitials & " where ID=" & intItemID
            Dim objCommand = New SqlCeCommand(strSQL, objConnection)
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()
            PauseTime(0)
            ' The list is reloaded here and again by btnDelete_Click after this returns.
            FillListBox()
        Catch ex As Exception
            objConnection.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same query as FillListBox, filling cmbFind so the user can pick or type a name to
    ''' search for.
    ''' </summary>
    Private Sub PopulateCombos()
        cmbFind.Items.Clear()
        Dim strSQL As String
        Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            strSQL = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where ItemType=@ItemType order by ItemName"
            Dim objDataReader As SqlCeDataReader
            objConnection.Open()
            Dim objCommand As SqlCeCommand = New SqlCeCommand(strSQL, objConnection)
            objCommand.Parameters.AddWithValue("@ItemType", If(strPublicItemType, String.Empty))
            objDataReader = objCommand.ExecuteReader
            Do While objDataReader.Read
                cmbFind.Items.Add(New VDPair(objDataReader("ID"), CType(objDataReader("ItemName"), String)))
            Loop
            objDataReader.Close()
            objConnection.Close()
        Catch ex As Exception
            objConnection.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub


    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' A search replaces the list contents, so the selection is cleared first.
        booGridClicked = False
        btnEdit.Enabled = False
        FillListBoxFind()
    End Sub

    Private Sub FillListBoxFind()
        ListBox1.Items.Clear()
        Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            strSQL = "select ID, ItemName from ItemsMain" & strPublicAppInitials & " where ItemName like @Find and ItemType=@ItemType"
            Dim objDataReader As SqlCeDataReader
            objConnection.Open()
            Dim objCommand As SqlCeCommand = New SqlCeCommand(strSQL, objConnection)
            ' Wildcards on both sides make this a contains-search: "cut" matches "Haircut" and
            ' "Cut Only", and empty text matches every item of the type. With no ORDER BY, the
            ' result order is not fixed.
            objCommand.Parameters.AddWithValue("@Find", "%" & cmbFind.Text & "%")
            objCommand.Parameters.AddWithValue("@ItemType", If(strPublicItemType, String.Empty))
            objDataReader = objCommand.ExecuteReader
            Do While objDataReader.Read
                ListBox1.Items.Add(New VDPair(objDataReader("ID"), CType(objDataReader("ItemName"), String)))
            Loop
            objDataReader.Close()
            objConnection.Close()
        Catch ex As Exception
            objConnection.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Private Sub btnServiceCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServiceCategories.Click
        ' Opens the category form modally; this form's lists are not reloaded afterwards.
        frmServiceCategoriesMain.ShowDialog()
    End Sub
End Class
