Imports System.Data.SqlServerCe
Public Class frmServiceCategoriesMod
    ''' <summary>
    ''' intCategoryID is the ServiceCategoriesMain row this form reads and updates, whether the form
    ''' opened for Add or Edit. intColor is the colour as one packed ARGB Integer, the form that
    ''' Color.ToArgb returns and Color.FromArgb accepts.
    ''' </summary>
    Public intCategoryID, intColor As Integer
    ''' <summary>
    ''' Validations sets this flag and btnSaveAndClose_Click reads it straight after, so Validations
    ''' must run before the check.
    ''' </summary>
    Private booPassValidations As Boolean
    Private strSQL As String
    Private intPreferredEmployee As Integer
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub ClearFields()
        txtCategoryName.Text = ""
        PictureBox1.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' This runs on every close, whether after Save And Close or after Close and Cancel, so the
    ''' main form's list is rebuilt in both cases. The rebuilt list only shows categories whose
    ''' AppID contains the current strPublicAppID.
    ''' </summary>
    Private Sub frmServiceCategoriesMod_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ClearFields()
        frmServiceCategoriesMain.DeleteBlankRecords()
        frmServiceCategoriesMain.strSQL = "select ID, CategoryName from ServiceCategoriesMain where AppID LIKE '%" & strPublicAppID & "%' order by CategoryName"
        frmServiceCategoriesMain.FillListBox()
    End Sub
    Private Sub frmServiceCategoriesMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CancelButton = btnClose
        ' The mode comes from which button was pressed on the main form. Edit loads the existing
        ' row. Add takes an ID from GetMainID, so saving in either mode runs the same UPDATE
        ' against intCategoryID rather than an INSERT.
        If frmServiceCategoriesMain.strButtonClicked = "Edit" Then
            Me.Text = "Edit Service Category"
            intCategoryID = frmServiceCategoriesMain.intCategoryID
            ReadData()
        Else
            Me.Text = "Add Service Category"
            intCategoryID = GetMainID("ServiceCategoriesMain", "CategoryName")
        End If
    End Sub
    Private Sub ReadData()
        Try
            Dim strSQL As String
            Dim cn As SqlCeConnection
            Dim cmmd As SqlCeCommand
            Dim dr As SqlCeDataReader
            ' This uses the main form's intCategoryID, which Load has just copied into this form's
            ' field, so both refer to the same row.
            strSQL = "SELECT * from ServiceCategoriesMain where ID=" & frmServiceCategoriesMain.intCategoryID
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            'generate the command object passing the connection and SQL Statement
            cmmd = New SqlCeCommand(strSQL, cn)
            'generate the data reader object
            dr = cmmd.ExecuteReader()

            If dr.Read() Then
                ' Prefixing with "" turns a DBNull name into an empty string instead of failing
                ' the assignment.
                txtCategoryName.Text = "" & dr("CategoryName")
                PictureBox1.BackColor = Color.FromArgb(dr("Color"))
                ' Keeping the loaded colour means a save without picking a new colour writes the
                ' same value back. In Add mode intColor stays 0 unless a colour is chosen.
                intColor = dr("Color")
            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    Private Sub btnShowSavedColor_Click(sender As Object, e As EventArgs)
        Try
            Dim strSQL As String
            Dim cn As SqlCeConnection
            Dim cmmd As SqlCeCommand
            Dim dr As SqlCeDataReader

            strSQL = "select ID, Color from ServiceCategoriesMain where ID =" & intCategoryID
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            'generate the command object passing the connection and SQL Statement
            cmmd = New SqlCeCommand(strSQL, cn)
            'generate the data reader object
            dr = cmmd.ExecuteReader()
            If dr.Read() Then
                ' A stored value of zero or less shows white, and only a positive value is
                ' converted to a colour.
                If dr("Color") > 0 Then
                    PictureBox1.BackColor = Color.FromArgb(dr("Color"))
                Else
                    PictureBox1.BackColor = Color.White
                End If

            End If
            dr.Close()
            cn.Close()

        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub
    Private Sub btnChooseNewColor_Click(sender As Object, e As EventArgs) Handles btnChooseNewColor.Click
        ' Cancel keeps the colour as it was.
        If ColorDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' ToArgb packs alpha, red, green and blue into one signed Integer. For example, opaque red
        ' is &HFFFF0000, which is -65536. That is the form WriteData stores and ReadData reads
        ' back.
        intColor = ColorDialog1.Color.ToArgb
        PictureBox1.BackColor = Color.FromArgb(intColor)
    End Sub
    Private Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click
        ' If validation fails, the form stays open with its edits intact and nothing is written.
        Validations()
        If booPassValidations = False Then
            Exit Sub
        End If
        WriteData()
        ' Closing raises FormClosing, which refreshes the main list after the write.
        Me.Close()
    End Sub
    Private Sub Validations()
        booPassValidations = True
        ' The duplicate-name check only runs when adding, so in Edit mode a category can be
        ' renamed without this check.
        If frmServiceCategoriesMain.strButtonClicked = "Add" Then
            Try
                Dim strSQL As String
                Dim cn As SqlCeConnection
                Dim cmmd As SqlCeCommand
                Dim dr As SqlCeDataReader

                ' A row matches when the name is exactly equal and its AppID contains the current
                ' app ID, because the parameter below is wrapped in % wildcards.
                strSQL = "select ID, CategoryName from ServiceCategoriesMain where CategoryName=@CategoryName and AppID LIKE @AppID"
                cn = New SqlCeConnection(strPublicConnectionString)
                cn.Open()
                'generate the command object passing the connection and SQL Statement
                cmmd = New SqlCeCommand(strSQL, cn)
                cmmd.Parameters.AddWithValue("@CategoryName", txtCategoryName.Text)
                cmmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
                'generate the data reader object
                dr = cmmd.ExecuteReader()
                ' Any matching row rejects the name. The reader and connection are closed here
                ' because Exit Sub skips the closes below.
                If dr.Read() Then
                    dr.Close()
                    cn.Close()
                    booPassValidations = False
                    MsgBox("Invalid category.")
                    Exit Sub
                End If
                dr.Close()
                cn.Close()

            Catch ex As Exception
                ' If the query throws, the error is logged but booPassValidations stays True, so
                ' the save goes ahead.
                strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
                LogError(strPublicProcedureName & ": " & ex.Message & " ")
            End Try
        End If
    End Sub
    Private Sub WriteData()
        Try
            Dim strSQL As String
            Dim cn As SqlCeConnection
            Dim cmmd As SqlCeCommand
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            ' WriteData makes three separate updates, each in its own connection and Try. A
            ' failure in one is logged and the later updates still run.
            strSQL = "Update ServiceCategoriesMain SET "
            strSQL &= "CategoryName = @CategoryName,"
            ' The colour goes into the SQL as an integer literal, so a negative ARGB value appears
            ' as, for example, Color = -65536.
            strSQL &= "Color = " & intColor & ", "

            strSQL &= "AppID = @AppID "

            strSQL &= " where ID=" & intCategoryID
            cmmd = New SqlCeCommand(strSQL, cn)
            cmmd.Parameters.AddWithValue("@CategoryName", txtCategoryName.Text)
            ' The stored AppID is whatever WriteAppID returns for this table and ID. Prefixing
            ' with "" turns Nothing into an empty string.
            cmmd.Parameters.AddWithValue("@AppID", "" & WriteAppID("ServiceCategoriesMain", intCategoryID))
            cmmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        ' This pause runs whether or not the category update succeeded.
        PauseTime(1)
        '****update all services belonging to this category
        Try
            Dim strSQL As String
            Dim cn As New SqlCeConnection
            Dim cmmd As New SqlCeCommand
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            ' Table and column names are built from strPublicAppInitials. With initials XY, this
            ' updates ItemsMainXY and sets its AppointmentsXYColor column.
            strSQL = "Update ItemsMain" & strPublicAppInitials & " SET "
            strSQL &= "Appointments" & strPublicAppInitials & "Color=" & intColor & " "
            ' Only Services items in this category whose AppID contains the current app ID take
            ' the new colour.
            strSQL &= "where ItemType='Services' and AppID LIKE @AppID and CategoryID=" & intCategoryID & ""
            cmmd = New SqlCeCommand(strSQL, cn)
            cmmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            cmmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        '****update all appts in the main table belonging to this category
        Try
            Dim strSQL As String
            Dim cn As New SqlCeConnection
            Dim cmmd As New SqlCeCommand
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            ' The appointment table name is likewise prefixed with the initials. There is no AppID
            ' filter here, so every appointment with this ServiceCategoryID gets the new
            ' CellColor.
            strSQL = "Update " & strPublicAppInitials & "AppointmentsMain SET "
            strSQL &= "CellColor=" & intColor & " "
            strSQL &= "where ServiceCategoryID=" & intCategoryID
            cmmd = New SqlCeCommand(strSQL, cn)
            cmmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub
End Class
