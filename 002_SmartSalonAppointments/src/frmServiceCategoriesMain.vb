Imports System.Data.SqlServerCe

''' <summary>
''' The list of this program's service categories (AppID holding strPublicAppID), opened from
''' Services. frmServiceCategoriesMod adds and edits them.
''' </summary>
Public Class frmServiceCategoriesMain
    ''' <summary>
    ''' These fields are Public so other forms can read them through this form's default instance.
    ''' This one holds the ID of the selected category.
    ''' </summary>
    Public intCategoryID As Integer
    ''' <summary>
    ''' Set to "Add", "Edit" or "Delete" just before the matching action.
    ''' </summary>
    Public strButtonClicked As String
    ''' <summary>
    ''' True only after a category with a positive ID has been selected. Edit, double-click and
    ''' Delete do nothing while it is False.
    ''' </summary>
    Public booGridClicked As Boolean
    Public strSQL As String

    Private Sub frmServiceCategoriesMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Service Categories"
        Me.CancelButton = btnClose
        ' The default instance keeps its fields between showings, so the selection state is reset
        ' on every load.
        booGridClicked = False
        btnEdit.Enabled = False
        ' Placeholder rows left by an add that was closed unsaved are removed first.
        DeleteBlankRecords()
    End Sub

    ''' <summary>
    ''' Each item is a VDPair. Its ID is kept as Value and the name is shown through ToString. If a
    ''' read fails partway, the list keeps the items added so far and the error is logged.
    ''' </summary>
    Sub FillListBox()
        ListBox1.Items.Clear()
        Try
            strSQL = "select ID, CategoryName from ServiceCategoriesMain where AppID LIKE @AppID order by CategoryName"
            Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
            Dim objDataReader As SqlCeDataReader
            objConnection.Open()
            Dim objCommand As SqlCeCommand = New SqlCeCommand(strSQL, objConnection)
            ' The same substring match on AppID as the reference list, so both forms show the same
            ' categories.
            objCommand.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            objDataReader = objCommand.ExecuteReader
            Do While objDataReader.Read
                ListBox1.Items.Add(New VDPair(objDataReader("ID"), "" & objDataReader("CategoryName")))
            Loop
            objDataReader.Close()
            objConnection.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the rows that GetMainID adds for an add ("*" and the login ID), then reloads the list.
    ''' </summary>
    Sub DeleteBlankRecords()
        Try
            Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
            Dim objCommand = New SqlCeCommand("DELETE from ServiceCategoriesMain where CategoryName=@CategoryName", objConnection)
            ' Only this login's placeholders are removed: with login ID "abc" the deleted
            ' CategoryName is "*abc".
            objCommand.Parameters.AddWithValue("@CategoryName", "*" & strPublicLoginID)
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        ' Called after the Try, so the list is reloaded even when the delete fails. Load relies on
        ' this to fill the list.
        FillListBox()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        ' Value is stored as Object and converted here to the Integer ID.
        intCategoryID = CType(ListBox1.SelectedItem, VDPair).Value
        ' Only a positive ID turns on Edit and Delete.
        If intCategoryID > 0 Then
            booGridClicked = True
            btnEdit.Enabled = True
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Clears the selection state so the add is not mistaken for an edit of the last selected
        ' row.
        booGridClicked = False
        btnEdit.Enabled = False
        strButtonClicked = "Add"
        frmServiceCategoriesMod.ShowDialog()
    End Sub

    ''' <summary>
    ''' Double-clicking the list reaches this handler too, but nothing opens until a row has been
    ''' selected.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click, ListBox1.DoubleClick
        If booGridClicked = False Then Exit Sub
        strButtonClicked = "Edit"
        frmServiceCategoriesMod.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If booGridClicked = False Then Exit Sub
        strButtonClicked = "Delete"
        ' ListBox1.Text is the selected item's Description, which is the category name.
        If MessageBox.Show("Delete Item " & ListBox1.Text & "?" & vbCrLf, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim objConnection As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
                Dim objCommand = New SqlCeCommand("DELETE from ServiceCategoriesMain where ID=@ID", objConnection)
                objCommand.Parameters.AddWithValue("@ID", intCategoryID)
                objConnection.Open()
                objCommand.ExecuteNonQuery()
                objConnection.Close()
            Catch ex As Exception
                strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name
                LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        End If
        ' Whether the answer was Yes or No, the selection is reset and the list reloaded, so
        ' another row must be chosen before editing or deleting again.
        booGridClicked = False
        btnEdit.Enabled = False
        FillListBox()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
