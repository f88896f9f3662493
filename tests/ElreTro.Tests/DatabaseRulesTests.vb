Imports System.Data.SqlServerCe
Imports System.IO
Imports Xunit

''' <summary>
''' What the update rests on, through modUtils as UpdateDB calls it, on the SQL Server Compact
''' stand-in.
''' </summary>
Public Class DatabaseRulesTests

    Private Shared Function Query(ByVal strSQL As String, ParamArray arrValues As Object()) As List(Of Object)
        Dim lstValues As New List(Of Object)
        Dim cn As New SqlCeConnection(strPublicConnectionString)
        cn.Open()
        Dim cm As New SqlCeCommand(strSQL, cn)
        For i As Integer = 0 To arrValues.Length - 1
            cm.Parameters.AddWithValue("@p" & i, arrValues(i))
        Next
        Dim dr As SqlCeDataReader = cm.ExecuteReader()
        While dr.Read()
            lstValues.Add(dr("Value"))
        End While
        dr.Close()
        cn.Close()
        Return lstValues
    End Function

    Private Shared Sub Execute(ByVal strSQL As String, ParamArray arrValues As Object())
        Dim cn As New SqlCeConnection(strPublicConnectionString)
        cn.Open()
        Dim cm As New SqlCeCommand(strSQL, cn)
        For i As Integer = 0 To arrValues.Length - 1
            cm.Parameters.AddWithValue("@p" & i, arrValues(i))
        Next
        cm.ExecuteNonQuery()
        cn.Close()
    End Sub

    <Fact>
    Public Sub TablesAndColumnsAreMadeOnceAndEachRepeatIsLoggedOnOneLine()
        Dim strFolder As String = NewWorkFolder()
        UseFolder(strFolder)
        CreateTable("T")
        TextField("T", "Name")
        TextField("T", "Code", 10)
        Assert.Empty(LogLines())

        CreateTable("T")
        TextField("T", "Name", 100)
        Dim arrLog As String() = LogLines()
        Assert.Equal(2, arrLog.Length)
        Assert.EndsWith("modUtils:CreateTable: SQLite error: table T already exists ", arrLog(0))
        Assert.EndsWith("modUtils: TextField: SQLite error: duplicate column name: Name ", arrLog(1))
        Assert.Equal({"T.ID INTEGER", "T.Name NVarChar(50)", "T.Code NVarChar(10)"}, Schema(Path.Combine(strFolder, FixedPath)).Where(Function(c) c.StartsWith("T.")).ToArray())
    End Sub

    <Fact>
    Public Sub ColumnsReadBackAsTheirDeclaredTypes()
        UseFolder(NewWorkFolder())
        CreateTable("T")
        BooleanField("T", "Flag")
        NumericDecimalField("T", "Rate")
        CurrencyField("T", "Price")
        NumericField("T", "Amount")
        MemoField("T", "Notes")
        Execute("insert into T (Flag, Rate, Price, Amount, Notes) values (@p0, 1.25, 3.5, 7, 'x')", True)

        Assert.Equal(True, Query("select Flag as Value from T").Single())
        Assert.Equal(1.25D, Query("select Rate as Value from T").Single())
        Assert.Equal(3.5D, Query("select Price as Value from T").Single())
        Assert.Equal(7D, Query("select Amount as Value from T").Single())
        Assert.Equal(1, Query("select ID as Value from T where Flag = 1").Count)
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub DateColumnsMatchDateTextAndDatesAlike()
        UseFolder(NewWorkFolder())
        CreateTable("T")
        DateField("T", "StartDate")
        Dim dtDay As New Date(2026, 12, 14)
        Execute("insert into T (StartDate) values (@p0)", CStr(dtDay))
        Execute("insert into T (StartDate) values (@p0)", dtDay)
        Execute("insert into T (StartDate) values (@p0)", CStr(dtDay.AddDays(1)))
        Execute("insert into T (StartDate) values (@p0)", dtDay.AddDays(40))

        Assert.Equal({dtDay, dtDay}, Query("select StartDate as Value from T where StartDate = @p0", CStr(dtDay)).ToArray())
        Assert.Equal(3, Query("select ID as Value from T where StartDate BETWEEN @p0 and @p1", CStr(dtDay), CStr(dtDay.AddDays(6))).Count)
        Assert.Equal(4, Query("select ID as Value from T where StartDate BETWEEN @p0 and @p1", CStr(dtDay), CStr(dtDay.AddDays(40))).Count)
    End Sub

    <Fact>
    Public Sub TextComparesWithoutRegardToCase()
        UseFolder(NewWorkFolder())
        CreateTable("T")
        TextField("T", "Name")
        Execute("insert into T (Name) values ('Smith')")
        Assert.Equal({"Smith"}, Query("select Name as Value from T where Name = @p0", "SMITH").ToArray())
    End Sub

    <Fact>
    Public Sub ChangeNumericScaleNeedsAnExistingColumn()
        UseFolder(NewWorkFolder())
        CreateTable("T")
        NumericField("T", "Amount")
        ChangeNumericScale("T", "Amount")
        Assert.Empty(LogLines())
        ChangeNumericScale("T", "Missing")
        Assert.Contains("modUtils: ChangeNumericScale: ", LogLines().Single())
    End Sub

    <Fact>
    Public Sub AMissingDatabaseFileIsNotCreated()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        UseFolder(strFolder)
        CreateTable("T")
        Assert.Contains("The database file cannot be found", LogLines().Single())
        Assert.False(File.Exists(Path.Combine(strFolder, FixedPath)))
    End Sub

End Class
