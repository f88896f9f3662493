' Runs the built update tool as its own process in a fresh work folder and checks the tables and
' columns it creates. A second run must leave the schema unchanged while logging each item that
' already exists. The other test drives the database-selection dialog and calls the main form's
' private ValidDBConnection by reflection before and after it.
Imports System.Data.SqlServerCe
Imports System.IO
Imports Xunit

Public Class UpdateToolTests

    Private Shared Sub RunTool(ByVal strFolder As String)
        ' The tool is the assembly holding frmMain, started under mono with its path quoted.
        Dim objStart As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """")
        ' The tool's fixed database and log paths are expected to land inside this folder, as
        ' strDatabase and strLog are both built from it.
        objStart.WorkingDirectory = strFolder
        objStart.UseShellExecute = False
        ' Under Mono, an X display first opened after a Process.Start is sometimes reset by the X
        ' server; open it before, as the Salon program does before its single-instance check.
        Dim objContext As New System.Windows.Forms.WindowsFormsSynchronizationContext
        Using objProcess As Process = Process.Start(objStart)
            ' Ten minutes at most, and the exit code must be zero.
            Assert.True(objProcess.WaitForExit(600000), "the tool did not exit on its own")
            Assert.Equal(0, objProcess.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub E1_StartCreatesTablesAndColumnsAndASecondRunLogsWhatIsThere()
        Dim strFolder As String = NewWorkFolder()
        Dim strDatabase As String = Path.Combine(strFolder, FixedPath)
        Dim strLog As String = Path.Combine(strFolder, "c:\SYSAFENApps\logs\SYSAFEN Access Update DB Util LogFile.log")

        RunTool(strFolder)
        Dim lstSchema As List(Of String) = Schema(strDatabase)
        Assert.Contains("ApAppointmentsMain.RefID NVarChar(50)", lstSchema)
        Assert.Contains("EmployeesMain.NotebookSortOrderAp NUMERIC", lstSchema)
        Assert.Contains("SettingsAp.FirstDayOfWeek NVarChar(50)", lstSchema)
        Assert.Contains("BaAppointmentsOnline.Comments NTEXT", lstSchema)
        Assert.Contains("WaitingListInService.ServiceID NUMERIC", lstSchema)
        Assert.Contains("ItemsMain.MinQty NUMERIC", lstSchema)
        ' The lines the first run wrote, so the second run's lines can be taken on their own
        ' below.
        Dim intFirstRunLines As Integer = File.ReadAllLines(strLog).Length

        ' New rows are numbered 1, 2, ...
        UseFolder(strFolder)
        Dim cn As New SqlCeConnection(strPublicConnectionString)
        cn.Open()
        Call New SqlCeCommand("insert into SettingsAp (FirstDayOfWeek) values ('Sunday')", cn).ExecuteNonQuery()
        Call New SqlCeCommand("insert into SettingsAp (FirstDayOfWeek) values ('Monday')", cn).ExecuteNonQuery()
        ' The lowercase 'monday' must match the stored 'Monday', so the lookup is expected to
        ' ignore case; the second insert should get ID 2.
        Dim dr As SqlCeDataReader = New SqlCeCommand("select ID from SettingsAp where FirstDayOfWeek = 'monday'", cn).ExecuteReader()
        Assert.True(dr.Read())
        Assert.Equal(2L, CLng(dr("ID")))
        dr.Close()
        cn.Close()

        RunTool(strFolder)
        Assert.Equal(lstSchema, Schema(strDatabase))
        Dim arrSecondRun As String() = File.ReadAllLines(strLog).Skip(intFirstRunLines).ToArray()
        Assert.Contains(arrSecondRun, Function(l) l.EndsWith("modUtils: TextField: SQLite error: duplicate column name: RefID "))
        Assert.Contains(arrSecondRun, Function(l) l.EndsWith("modUtils:CreateTable: SQLite error: table ApAppointmentsMain already exists "))
        ' Every second-run line starts with two space-free fields, a version of the form
        ' digits.digits and the modUtils routine name.
        Assert.All(arrSecondRun, Sub(l) Assert.Matches("^\S+ \S+ - ver\. \d+\.\d+ - modUtils", l))
    End Sub

    <Fact>
    Public Sub E2_TheChosenFileBecomesTheDatabaseThatIsChecked()
        Dim strFolder As String = NewWorkFolder()
        ' A folder that does not exist makes the first check fail.
        UseFolder(Path.GetTempPath() & "no-such-folder-" & Guid.NewGuid().ToString("N"))
        Dim objMain As New frmMain
        ' ValidDBConnection is a private instance method, so it is reached by reflection.
        Dim objCheck = GetType(frmMain).GetMethod("ValidDBConnection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.False(CBool(objCheck.Invoke(objMain, Nothing)))

        Dim strChosen As String = Path.Combine(strFolder, FixedPath)
        Using objDialog As New frmToolsSelectSqlCEDatabase
            objDialog.Show()
            objDialog.txtDatabasePath.Text = strChosen
            objDialog.btnOK.PerformClick()
            ' OK hides the dialog once the path is accepted.
            Assert.False(objDialog.Visible)
        End Using
        Assert.StartsWith("Data Source=" & strChosen & ";Encrypt Database=True;Password=", strPublicConnectionString)
        Assert.True(CBool(objCheck.Invoke(objMain, Nothing)))
    End Sub

End Class
