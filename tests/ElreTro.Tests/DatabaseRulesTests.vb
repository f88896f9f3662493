' Drives modUtils's CreateTable, TextField, NumericField and ChangeNumericScale directly against a
' fresh work folder's database. It then reads the tool's log and SQLite's catalogue to check that
' repeats change nothing and are reported one line each.
Imports System.IO
Imports Xunit

''' <summary>
''' What the update rests on: modUtils's routines as UpdateDB calls them, and their logged error path.
''' </summary>
Public Class DatabaseRulesTests

    <Fact>
    Public Sub TablesAndColumnsAreMadeOnceAndEachRepeatIsLoggedOnOneLine()
        Dim strFolder As String = NewWorkFolder()
        UseFolder(strFolder)
        CreateTable("T")
        TextField("T", "Name")
        TextField("T", "Code", 10)
        Assert.Empty(LogLines())

        ' Both repeats fail in SQLite and are logged. The length 100 is not applied, so Name keeps
        ' the default 50 checked below.
        CreateTable("T")
        TextField("T", "Name", 100)
        Dim arrLog As String() = LogLines()
        Assert.Equal(2, arrLog.Length)
        Assert.EndsWith("modUtils:CreateTable: SQLite error: table T already exists ", arrLog(0))
        Assert.EndsWith("modUtils: TextField: SQLite error: duplicate column name: Name ", arrLog(1))
        ' The filter drops the starting SettingsMain table; the ID column is added by CreateTable
        ' itself.
        Assert.Equal({"T.ID INTEGER", "T.Name NVarChar(50)", "T.Code NVarChar(10)"}, Schema(Path.Combine(strFolder, FixedPath)).Where(Function(c) c.StartsWith("T.")).ToArray())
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

End Class
