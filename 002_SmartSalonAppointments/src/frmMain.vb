''' <summary>
''' The main window that the splash's OK shows. Its menu opens the program's screens through their
''' default instances, which the other forms also use.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPublicVars()
    End Sub

    ''' <summary>
    ''' Reads the business name and workday from SettingsMain and shows the caption built from the
    ''' program's and the business's names. frmSettingsMain calls it again when it closes.
    ''' </summary>
    Public Sub LoadPublicVars()
        strPublicBusinessName = GetStringSetting("SettingsMain", "BusinessName")
        strPublicWorkdayStartTime = GetStringSetting("SettingsMain", "WorkdayStartTime")
        strPublicWorkdayEndTime = GetStringSetting("SettingsMain", "WorkdayEndTime")
        strPublicCaption = strPublicAppName & " - " & strPublicBusinessName
        Me.Text = strPublicCaption
    End Sub

    Private Sub mnuAppointments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppointments.Click
        frmApptsMain.Show()
        frmApptsMain.Activate()
    End Sub

    Private Sub mnuEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployees.Click
        frmEmployeesMain.ShowDialog()
    End Sub

    Private Sub mnuAddEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddEmployee.Click
        frmApptsEmployeeQuickAdd.ShowDialog()
    End Sub

    Private Sub mnuServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServices.Click
        ' Services are saved with this item type, and the list shows only that type.
        strPublicItemType = "Services"
        frmServicesMain.ShowDialog()
    End Sub

    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        frmSettingsMain.ShowDialog()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The splash stays open behind this window, so closing it ends the program as the splash's
    ''' Close does.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

End Class
