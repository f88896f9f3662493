Imports System.Data.SqlServerCe

''' <summary>
''' The Salon program's part of modUtils: the shared modUtils.vb of the update tool is compiled in
''' beside it.
''' </summary>
Partial Module modUtils

    ''' <summary>
    ''' The first column of the first row that the query returns, DBNull when there is no row.
    ''' Values are given as @p0, @p1 ... in the order passed.
    ''' </summary>
    Private Function ReadFirstValue(ByVal strSQL As String, ByVal ParamArray arrValues() As Object) As Object
        ReadFirstValue = DBNull.Value
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand(strSQL, cn)
            For i As Integer = 0 To arrValues.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, arrValues(i))
            Next
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            If dr.Read() Then ReadFirstValue = dr("Value")
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Function

    ''' <summary>The setting as text, "" when it is null or the table has no row.</summary>
    Function GetStringSetting(ByVal TableName As String, ByVal FieldName As String) As String
        Return "" & ReadFirstValue("select " & FieldName & " as Value from " & TableName)
    End Function

    ''' <summary>The setting as it is stored, DBNull when it is null or the table has no row.</summary>
    Function GetNumberSetting(ByVal TableName As String, ByVal FieldName As String) As Object
        Return ReadFirstValue("select " & FieldName & " as Value from " & TableName)
    End Function

    ''' <summary>The setting, False when it is null or the table has no row.</summary>
    Function GetBooleanSetting(ByVal TableName As String, ByVal FieldName As String) As Boolean
        Dim objValue As Object = ReadFirstValue("select " & FieldName & " as Value from " & TableName)
        Return Not IsDBNull(objValue) AndAlso CBool(objValue)
    End Function

    ''' <summary>The number of rows the query returns, 0 when it fails.</summary>
    Function GetRecordCount(ByVal SQL As String) As Integer
        GetRecordCount = 0
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim dr As SqlCeDataReader = New SqlCeCommand(SQL, cn).ExecuteReader()
            Do While dr.Read()
                GetRecordCount += 1
            Loop
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Function

    ''' <summary>
    ''' Adds a placeholder row whose field holds "*" and the login ID, and returns its ID. The add
    ''' forms update that row on save; the list forms' DeleteBlankRecords remove it otherwise.
    ''' </summary>
    Function GetMainID(ByVal TableName As String, ByVal FieldName As String) As Integer
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand("insert into " & TableName & " (" & FieldName & ") values (@Placeholder)", cn)
            cmd.Parameters.AddWithValue("@Placeholder", "*" & strPublicLoginID)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
        Return Val("" & ReadFirstValue("select max(ID) as Value from " & TableName & " where " & FieldName & "=@p0", "*" & strPublicLoginID))
    End Function

    Private Function GetAppID(ByVal TableName As String, ByVal ID As Integer) As String
        Return "" & ReadFirstValue("select AppID as Value from " & TableName & " where ID=@p0", ID)
    End Function

    ''' <summary>The row's AppID with this program's AppID added when it is not in it yet.</summary>
    Function WriteAppID(ByVal TableName As String, ByVal ID As Integer) As String
        Dim strAppID As String = GetAppID(TableName, ID)
        If InStr(strAppID, strPublicAppID) = 0 Then strAppID &= strPublicAppID
        Return strAppID
    End Function

    Function AppIDAlreadyExists(ByVal TableName As String, ByVal ID As Integer) As Boolean
        Return InStr(GetAppID(TableName, ID), strPublicAppID) > 0
    End Function

    ''' <summary>Takes this program's AppID out of the row, so other programs keep the row.</summary>
    Sub RemoveAppID(ByVal TableName As String, ByVal ID As Integer)
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand("update " & TableName & " set AppID=@AppID where ID=@ID", cn)
            cmd.Parameters.AddWithValue("@AppID", Replace(GetAppID(TableName, ID), strPublicAppID, ""))
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Function AppIDLength(ByVal TableName As String, ByVal ID As Integer) As Integer
        Return Len(GetAppID(TableName, ID))
    End Function

    ''' <summary>
    ''' Numbers NotebookSortOrder&lt;initials&gt; 1, 2, 3 ... over the employees the appointment book
    ''' shows, in LastName order; the book lists its columns by this number and finds each
    ''' employee's column from it.
    ''' </summary>
    Sub UpdateEmployeeSortOrder()
        Try
            Dim lstIDs As New List(Of Integer)
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Dim cmd As New SqlCeCommand("select ID from EmployeesMain where AppID LIKE @AppID and IncludeInApptNotebook" & strPublicAppInitials & "=1 order by LastName", cn)
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            Do While dr.Read()
                lstIDs.Add(CInt(dr("ID")))
            Loop
            dr.Close()
            For i As Integer = 0 To lstIDs.Count - 1
                cmd = New SqlCeCommand("update EmployeesMain set NotebookSortOrder" & strPublicAppInitials & "=@SortOrder where ID=@ID", cn)
                cmd.Parameters.AddWithValue("@SortOrder", i + 1)
                cmd.Parameters.AddWithValue("@ID", lstIDs(i))
                cmd.ExecuteNonQuery()
            Next
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    ''' <summary>A new RefID: the time to the millisecond and a counter that this run increments.</summary>
    Function CreateUniqueID() As String
        intPublicUniqueIDCounter += 1
        Return Format(Date.Now, "yyyyMMddHHmmssfff") & "-" & intPublicUniqueIDCounter
    End Function

    Sub PublicDropTable(ByVal TableName As String)
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            Call New SqlCeCommand("DROP TABLE " & TableName, cn).ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            ' A table that is not there has nothing to drop.
        End Try
    End Sub

    ''' <summary>The ID of this program's employee with that full name, 0 when there is none.</summary>
    Function GetEmployeeID(ByVal FullName As String) As Integer
        Return Val("" & ReadFirstValue("select ID as Value from EmployeesMain where FullName=@p0 and AppID LIKE @p1", "" & FullName, "%" & strPublicAppID & "%"))
    End Function

    Function GetServiceName(ByVal ServiceID As Integer) As String
        Return "" & ReadFirstValue("select ItemName as Value from ItemsMain" & strPublicAppInitials & " where ID=@p0", ServiceID)
    End Function

    ''' <summary>The ID of the service with that name, 0 when there is none.</summary>
    Function GetServiceID(ByVal ServiceName As String) As Integer
        Return Val("" & ReadFirstValue("select ID as Value from ItemsMain" & strPublicAppInitials & " where ItemName=@p0 and ItemType='Services'", ServiceName))
    End Function

    Function GetCategoryIDFromServiceID(ByVal ServiceID As Integer) As Integer
        Return Val("" & ReadFirstValue("select CategoryID as Value from ItemsMain" & strPublicAppInitials & " where ID=@p0", ServiceID))
    End Function

    ''' <summary>The category's colour as an ARGB Integer, 0 when there is none.</summary>
    Function GetCategoryColor(ByVal CategoryID As Object) As Integer
        Return Val("" & ReadFirstValue("select Color as Value from ServiceCategoriesMain where ID=@p0", Val("" & CategoryID)))
    End Function

    Function GetCategoryName(ByVal CategoryID As Object) As String
        Return "" & ReadFirstValue("select CategoryName as Value from ServiceCategoriesMain where ID=@p0", Val("" & CategoryID))
    End Function

    Function GetCustomerContactPhone(ByVal CustomerID As Integer) As String
        Return "" & ReadFirstValue("select ContactPhone as Value from CustomersMain where ID=@p0", CustomerID)
    End Function

    ''' <summary>Opens the address in the system's web browser (through xdg-open where there is no Windows shell).</summary>
    Sub DisplayURL(ByVal URL As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", URL)
            Else
                Process.Start(URL)
            End If
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod().Name
            LogError("modUtils: " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

End Module
