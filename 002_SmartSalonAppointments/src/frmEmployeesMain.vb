' Maintains the employee records for the current application ID and offers add, edit, delete and
' name search. On load it removes rows named with an asterisk plus the login ID, then fills the
' list box and the search combo. Both are filled with VDPair items that pair the row ID with the
' full name. Selecting an item copies the ID and name into public fields, and booGridClicked gates
' Edit and Delete until a selection with a positive ID exists. strButtonClicked records which
' action opened frmEmployeesMod.
Option Explicit On
Imports System.Data.SqlServerCe

Public Class frmEmployeesMain
    Inherits System.Windows.Forms.Form
    Public intEmployeeID As Integer
    Public intResizeWidth As Integer
    Public intResizeHeight As Integer
    Public strEmployeeName As String
    Public strButtonClicked As String
    Public booGridClicked As Boolean
    ''' <summary>
    ''' Used as the command text by DeleteBlankRecords; the other query methods declare a local
    ''' strSQL that hides this field.
    ''' </summary>
    Public strSQL As String

    Private Sub frmEmployeesMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = "Employee Maintenance"

        ' Makes the Esc key fire btnClose, which closes the form.
        Me.CancelButton = Me.btnClose

        strPublicStartupDir = System.IO.Directory.GetCurrentDirectory()
        booGridClicked = False
        Me.btnEdit.Enabled = False

        ' DeleteBlankRecords already refills the list on success, so the list is loaded twice on a
        ' normal start; the second fill also covers the case where the delete fails.
        DeleteBlankRecords()
        PauseTime(0)
        FillListBox()
       
        PopulateCombos()


    End Sub

    Sub FillListBox()
        PauseTime(1)

        ListBox1.Items.Clear()

        Dim con As SqlCeConnection
        Try
            Dim strSQL As String
            Dim cmd As SqlCeCommand
            Dim dr2 As SqlCeDataReader

            ' LastName is selected only for the ORDER BY; each item shows FullName.
            strSQL = "select ID, FullName, LastName from EmployeesMain where AppID LIKE @AppID order by LastName"

            con = New SqlCeConnection(strPublicConnectionString)
            con.Open()
            cmd = New SqlCeCommand(strSQL, con)
            ' The application ID is wrapped as a substring pattern, e.g. "7" becomes "%7%", which
            ' matches any AppID text containing it.
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            dr2 = cmd.ExecuteReader()

            While dr2.Read()
                Me.ListBox1.Items.Add(New VDPair(dr2("ID"), CStr(dr2("FullName"))))
            End While
            dr2.Close()
            con.Close()

        Catch ex As Exception
            ' con is still Nothing if the connection constructor threw, so it is checked before
            ' closing.
            If con IsNot Nothing Then con.Close()
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")

        End Try
    End Sub


    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' Double-click opens the editor only after SelectedIndexChanged has accepted a positive
        ' ID.
        If booGridClicked = False Then Exit Sub

        strButtonClicked = "Edit"
        My.Forms.frmEmployeesMod.ShowDialog()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' After ListBox1.Items.Clear() SelectedItem is Nothing, so reading Value throws. The
            ' empty Catch swallows it, leaving intEmployeeID and booGridClicked as they were.
            intEmployeeID = CInt(DirectCast(Me.ListBox1.SelectedItem, VDPair).Value)
            strEmployeeName = Me.ListBox1.Text

            ' Only a positive ID enables editing; IDs of 0 or less leave the buttons as they were.
            If intEmployeeID > 0 Then
                booGridClicked = True
                Me.btnEdit.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strButtonClicked = "Add"
        My.Forms.frmEmployeesMod.ShowDialog()

    End Sub

    Private Sub ToolStripButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strButtonClicked = "Edit"
        If intEmployeeID > 0 Then My.Forms.frmEmployeesMod.ShowDialog()
    End Sub

    Private Sub ToolStripButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Sub DeleteBlankRecords()
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
        Dim con As New SqlCeConnection()
        Dim cmd As New SqlCeCommand()

        Try
            con = New SqlCeConnection(strPublicConnectionString)
            cmd = New SqlCeCommand(strSQL, con)
            con.Open()

            ' Matches FullName exactly against an asterisk followed by the login ID, e.g. login
            ' "abc" gives "*abc", limited to rows whose AppID contains the current application ID.
            Me.strSQL = "DELETE from EmployeesMain where FullName=@FullName and AppID LIKE @AppID"
            cmd = New SqlCeCommand(strSQL, con)
            cmd.Parameters.AddWithValue("@FullName", "*" & strPublicLoginID)
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            cmd.ExecuteNonQuery()
            con.Close()

            PauseTime(0)
            FillListBox()

        Catch ex As Exception
            con.Close()
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")

        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Clears the selection flags so that a stale ID cannot drive a later Edit or Delete after
        ' the Add dialog closes.
        booGridClicked = False
        Me.btnEdit.Enabled = False
        strButtonClicked = "Add"
        My.Forms.frmEmployeesMod.ShowDialog()

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If booGridClicked = False Then Exit Sub

        strButtonClicked = "Edit"
        My.Forms.frmEmployeesMod.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
        ' Without a confirmed selection, intEmployeeID may be 0 or stale, so nothing is deleted.
        If booGridClicked = False Then Exit Sub

        strButtonClicked = "Delete"
        Dim intResponse As System.Windows.Forms.DialogResult
        Dim strTextString As String

        strTextString = "Delete Item " & Me.ListBox1.Text & "?" & vbCrLf
        intResponse = MessageBox.Show(strTextString, "", MessageBoxButtons.YesNo)
        If intResponse.Equals(Windows.Forms.DialogResult.Yes) Then
            ' If AppIDAlreadyExists is true for this record, RemoveAppID runs first, and the row
            ' is deleted only when AppIDLength then returns 0. Otherwise the row is deleted
            ' directly.
            If AppIDAlreadyExists("EmployeesMain", intEmployeeID) Then
                RemoveAppID("EmployeesMain", intEmployeeID)

                If AppIDLength("EmployeesMain", intEmployeeID) = 0 Then
                    DeleteEmployee()
                End If

            Else
                DeleteEmployee()
            End If
        End If

        ' The refresh, the selection reset and UpdateEmployeeSortOrder run even when the user
        ' answers No.
        FillListBox()
        booGridClicked = False
        Me.btnEdit.Enabled = False

        UpdateEmployeeSortOrder()


    End Sub

    ''' <summary>
    ''' Deletes by primary key, using intEmployeeID as set by the last accepted selection, then
    ''' reloads the list.
    ''' </summary>
    Private Sub DeleteEmployee()
        Dim con As SqlCeConnection = New SqlCeConnection(strPublicConnectionString)
        Try
            Dim strSQL As String
            Dim cmd As SqlCeCommand
            strSQL = "DELETE FROM EmployeesMain where ID=@ID"
            cmd = New SqlCeCommand(strSQL, con)
            cmd.Parameters.AddWithValue("@ID", intEmployeeID)

            con.Open()
            cmd.ExecuteNonQuery()
            con.Close()

            PauseTime(0)
            FillListBox()

        Catch ex As Exception
            con.Close()
            ' The procedure name is set only on failure, so the log entry names this method rather
            ' than whichever method set it last.
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")

        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
  
    Private Sub PopulateCombos()
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
        ' Filled with the same query and ordering as ListBox1, so the find combo offers the same
        ' names.
        Me.cmbFind.Items.Clear()


        Dim con As SqlCeConnection
        Try
            Dim strSQL As String
            Dim cmd As SqlCeCommand
            Dim dr2 As SqlCeDataReader

            strSQL = "select ID, FullName, LastName from EmployeesMain where AppID LIKE @AppID order by LastName"

            con = New SqlCeConnection(strPublicConnectionString)
            con.Open()
            cmd = New SqlCeCommand(strSQL, con)
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            dr2 = cmd.ExecuteReader()

            While dr2.Read()
                Me.cmbFind.Items.Add(New VDPair(dr2("ID"), CStr(dr2("FullName"))))
            End While
            dr2.Close()
            con.Close()

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")

        End Try
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' The search clears the list, so the old selection flags are reset before refilling.
        booGridClicked = False
        btnEdit.Enabled = False
        FillListBoxFind()
    End Sub

    Public Sub FillListBoxFind()
        ListBox1.Items.Clear()

        Dim con As SqlCeConnection
        Try
            Dim strSQL As String
            Dim cmd As SqlCeCommand
            Dim dr2 As SqlCeDataReader

            ' Has no ORDER BY, so results come back in whatever order the engine returns, unlike
            ' FillListBox.
            strSQL = "select ID, FullName, LastName from EmployeesMain where AppID LIKE @AppID and FullName like @FullName"

            con = New SqlCeConnection(strPublicConnectionString)
            con.Open()
            cmd = New SqlCeCommand(strSQL, con)
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            ' The combo text is wrapped in wildcards, so an empty text gives "%%" and returns
            ' every row for the application. Typing "an" matches any full name containing "an".
            cmd.Parameters.AddWithValue("@FullName", "%" & cmbFind.Text & "%")
            dr2 = cmd.ExecuteReader()

            While dr2.Read()
                Me.ListBox1.Items.Add(New VDPair(dr2("ID"), CStr(dr2("FullName"))))
            End While
            dr2.Close()
            con.Close()

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            ' strPublicProcedureName is not set in this method, so the log shows whichever
            ' procedure name was stored last.
            LogError(Me.Name.ToString() & ": " & strPublicProcedureName & ": " & ex.Message & " ")

        End Try
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
