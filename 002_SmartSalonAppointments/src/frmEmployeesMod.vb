Imports System.Data.SqlServerCe

''' <summary>
''' Adds or edits one employee for frmEmployeesMain, which sets strButtonClicked ("Add" or "Edit")
''' and intEmployeeID before showing it.
''' </summary>
Public Class frmEmployeesMod
    ''' <summary>
    ''' The EmployeesMain row that ReadData and WriteData use; when adding, it is the new row that
    ''' GetMainID returns.
    ''' </summary>
    Dim intEmployeeID As Integer
    ''' <summary>
    ''' Validations sets this and btnSaveAndClose_Click reads it straight after.
    ''' </summary>
    Dim booPassValidations As Boolean

    ''' <summary>
    ''' Runs on every close, saved or not, so the employee list shows the changes.
    ''' </summary>
    Private Sub frmEmployeesMod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmEmployeesMain.FillListBox()
    End Sub

    Private Sub frmEmployeesMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Escape acts like btnClose, and FormClosing still reloads the employee list.
        CancelButton = btnClose
        ClearFields()
        ' Runs before the add branch below creates its new row.
        frmEmployeesMain.DeleteBlankRecords()
        ' Any value other than "Edit" is taken as an add.
        If frmEmployeesMain.strButtonClicked = "Edit" Then
            Me.Text = "Edit Employee"
            intEmployeeID = frmEmployeesMain.intEmployeeID
            ReadData()
        Else
            Me.Text = "Add Employee"
            ' WriteData only updates this row, which GetMainID adds now.
            intEmployeeID = GetMainID("EmployeesMain", "FullName")
        End If
    End Sub

    Private Sub ClearFields()
        txtFirstName.Text = ""
        txtLastName.Text = ""
    End Sub

    Private Sub ReadData()
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand("select FirstName, LastName from EmployeesMain where ID=@ID", cn)
            cmd.Parameters.AddWithValue("@ID", intEmployeeID)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            ' If no row has this ID, both boxes stay empty from ClearFields.
            If dr.Read() Then
                txtFirstName.Text = "" & dr("FirstName")
                txtLastName.Text = "" & dr("LastName")
            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name()
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        ' When validation fails the form stays open with the user's entries kept.
        Validations()
        If booPassValidations = True Then
            WriteData()
            Me.Close()
        End If
    End Sub

    Private Sub Validations()
        booPassValidations = True
        ' Or evaluates both sides. Trim rejects names made only of spaces: "  " becomes "".
        If txtFirstName.Text.Trim = "" Or txtLastName.Text.Trim = "" Then
            booPassValidations = False
            MsgBox("Invalid Name.")
        End If
    End Sub

    ''' <summary>
    ''' Writes the names and this program's AppID and puts the employee in the appointment book,
    ''' then renumbers the book's columns.
    ''' </summary>
    Private Sub WriteData()
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            ' The column name is joined from strPublicAppInitials because a column cannot be a
            ' parameter, so the initials pick which IncludeInApptNotebook column is set to 1.
            Dim cmd As New SqlCeCommand("Update EmployeesMain SET FirstName=@FirstName, LastName=@LastName, FullName=@FullName, AppID=@AppID, " & _
                "IncludeInApptNotebook" & strPublicAppInitials & "=1 where ID=@ID", cn)
            cmd.Parameters.AddWithValue("@FirstName", txtFirstName.Text)
            cmd.Parameters.AddWithValue("@LastName", txtLastName.Text)
            ' Built from the untrimmed boxes: "Ann" and "Lee" give "Ann Lee", and any spaces the
            ' user typed are kept.
            cmd.Parameters.AddWithValue("@FullName", txtFirstName.Text & " " & txtLastName.Text)
            cmd.Parameters.AddWithValue("@AppID", WriteAppID("EmployeesMain", intEmployeeID))
            cmd.Parameters.AddWithValue("@ID", intEmployeeID)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name()
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        ' Outside the Try, so the renumbering runs even when the update failed and was only
        ' logged.
        UpdateEmployeeSortOrder()
    End Sub
End Class
