' Loads the salon's general settings and the per-application display settings into this form, and
' writes them back when the user saves. On load, PopulateCombos fills the pick lists, then
' ReadData reads the first row of SettingsMain and of the Settings table named by
' strPublicAppInitials. Save and Close runs Validations, which sets booPassValidations; only when
' that stays True does WriteData run, followed by Close. Every way of closing runs FormClosing,
' which clears some fields and calls frmMain.LoadPublicVars, whether or not anything was saved.
Option Explicit On

Imports System.Data.SqlServerCe

Public Class frmSettingsMain

    ''' <summary>
    ''' Holds the SQL text that each method builds before it creates a command from it.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Set by Validations and read right after it by btnSaveAndClose_Click to decide whether to
    ''' write.
    ''' </summary>
    Dim booPassValidations As Boolean

    Public strFooterType As String

    ''' <summary>
    ''' The time-off color as a signed ARGB integer. ReadData loads it, the color dialog changes it,
    ''' and WriteData stores it.
    ''' </summary>
    Dim intTimeOffColor As Integer
    ''' <summary>
    ''' Keeps the color as first read, so WriteData can tell whether existing time-off appointments
    ''' need the new color.
    ''' </summary>
    Dim intOriginalTimeOffColor As Integer

    ''' <summary>
    ''' Used by WriteData and the two Change methods. ReadData declares locals with the same names
    ''' that hide these.
    ''' </summary>
    Dim cn As SqlCeConnection
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader
    Dim cb As SqlCeCommandBuilder

    ''' <summary>
    ''' Runs after Close, Save and Close, or the window's own close box, so LoadPublicVars is called
    ''' even when nothing was written.
    ''' </summary>
    Private Sub frmSettingsMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearFields()

        frmMain.LoadPublicVars()
    End Sub

    Private Sub frmSettingsMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Pressing Escape clicks Close, which leaves without saving.
        Me.CancelButton = btnClose

        ' The lists are filled first, so the Text values that ReadData sets can match list
        ' entries.
        PopulateCombos()
        ReadData()
    End Sub

    ''' <summary>
    ''' The two tables are read in separate Try blocks, so a failure in one is logged and the other
    ''' still loads. Only the first row of each table is used.
    ''' </summary>
    Private Sub ReadData()
        Dim cmd As SqlCeCommand
        Dim cn As SqlCeConnection
        Dim dr As SqlCeDataReader

        Try

            strSQL = "SELECT * from SettingsMain"

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            cmd = New SqlCeCommand(strSQL, cn)
            dr = cmd.ExecuteReader()

            If dr.Read Then
                ' Prefixing "" turns a NULL column into an empty string instead of an error.
                txtBusinessName.Text = "" & dr.Item("BusinessName")
                txtStreet.Text = "" & dr.Item("Street")
                txtCity.Text = "" & dr.Item("City")
                txtState.Text = "" & dr.Item("State")
                txtPostalCode.Text = "" & dr.Item("PostalCode")
                txtPhone.Text = "" & dr.Item("Phone")
                txtFax.Text = "" & dr.Item("Fax")

                cmbWorkdayStartTime.Text = "" & dr.Item("WorkdayStartTime")

                ' A NULL length shows 8, the same default that Validations applies.
                If IsDBNull(dr.Item("WorkdayLength")) Then
                    cmbWorkdayLength.Text = "8"
                Else
                    ' Val keeps the leading number of the text, so "8" gives 8 and "7.5" gives
                    ' 7.5.
                    cmbWorkdayLength.Text = Val("" & dr.Item("WorkdayLength"))
                End If

            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            ' The error is only logged, and the user sees no message.
            If cn IsNot Nothing Then cn.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

        Try

            ' The table name ends with the application's initials, so the table this form edits
            ' depends on strPublicAppInitials.
            strSQL = "SELECT * from Settings" + strPublicAppInitials

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            cmd = New SqlCeCommand(strSQL, cn)
            dr = cmd.ExecuteReader()

            If dr.Read Then

                cmbFirstDayOfWeek.Text = dr.Item("FirstDayOfWeek")

                ' A box is only ever ticked here. A False column leaves the box in whatever state
                ' it already had.
                If dr.Item("RoundedCorners") = True Then chkRoundedCorners.Checked = True
                If dr.Item("GradientBackground") = True Then chkGradientBackground.Checked = True
                If dr.Item("AutoSizeColumns") = True Then chkAutoSizeColumns.Checked = True
                If dr.Item("UseEmployeeSchedule") = True Then chkUseEmployeeSchedule.Checked = True
                If dr.Item("RoundedCorners") = True Then chkRoundedCorners.Checked = True

                ' A NULL color gives Val("") = 0, which is a fully transparent black. A stored -1
                ' is opaque white.
                intTimeOffColor = Val("" & dr.Item("TimeOffColor"))
                ' This snapshot is not refreshed after a save; the form closes anyway.
                intOriginalTimeOffColor = intTimeOffColor
                Me.PictureBox1.BackColor = Color.FromArgb(intTimeOffColor)

            End If
            dr.Close()
            cn.Close()
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both UPDATE statements have no WHERE clause, so they change every row of their table.
    ''' ReadData reads only the first row.
    ''' </summary>
    Private Sub WriteData()

        Dim strStartTime As String
        Dim strEndTime As String

        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()

        Try

            ' These defaults are stored when the start time is blank, and the workday length does
            ' not change them.
            strStartTime = "8:00 AM"
            strEndTime = "6:00 PM"

            If cmbWorkdayStartTime.Text.Trim <> "" Then
                strStartTime = cmbWorkdayStartTime.Text
                ' The end time is saved as the current culture's long time text. Under en-US, 9:00
                ' AM plus 8 is stored as "5:00:00 PM", while the start keeps the combo text
                ' exactly as entered.
                Dim dt As Date
                ' Validations has already refused text that CDate cannot parse.
                dt = CDate(cmbWorkdayStartTime.Text)
                ' The end time is the start plus the length. For example, 9:00 AM plus 8 gives
                ' 5:00 PM, and 8:00 PM plus 8 wraps to 4:00 AM; only the time is kept.
                strEndTime = dt.AddHours(Val(cmbWorkdayLength.Text)).ToLongTimeString
            End If

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            strSQL = "Update SettingsMain SET "
            strSQL = strSQL & "BusinessName=@BusinessName, "
            strSQL = strSQL & "Street=@Street, "
            strSQL = strSQL & "City=@City, "
            strSQL = strSQL & "State=@State, "
            strSQL = strSQL & "PostalCode=@PostalCode, "
            strSQL = strSQL & "Phone=@Phone, "
            strSQL = strSQL & "Fax=@Fax, "

            strSQL = strSQL & "WorkdayStartTime=@WorkdayStartTime, "
            strSQL = strSQL & "WorkdayEndTime=@WorkdayEndTime, "
            ' The length goes into the SQL as the number from Val, already rounded by LostFocus
            ' when the user left the box.
            strSQL = strSQL & "WorkdayLength=" & Val(cmbWorkdayLength.Text) & ""

            ' Parameters are matched by name. AddWithValue gives each one a string type from the
            ' text it receives.
            cmd = New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@BusinessName", txtBusinessName.Text)
            cmd.Parameters.AddWithValue("@Street", txtStreet.Text)
            cmd.Parameters.AddWithValue("@City", txtCity.Text)
            cmd.Parameters.AddWithValue("@State", txtState.Text)
            cmd.Parameters.AddWithValue("@PostalCode", txtPostalCode.Text)
            cmd.Parameters.AddWithValue("@Phone", txtPhone.Text)
            cmd.Parameters.AddWithValue("@Fax", txtFax.Text)
            cmd.Parameters.AddWithValue("@WorkdayStartTime", strStartTime)
            cmd.Parameters.AddWithValue("@WorkdayEndTime", strEndTime)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            ' A failure here is logged, and the second update below still runs.
            If cn IsNot Nothing Then cn.Close()
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

        Try
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            strSQL = "Update Settings" & strPublicAppInitials & " SET "

            ' Joining a CheckState with & writes its number, so Checked becomes 1 and Unchecked
            ' becomes 0.
            strSQL = strSQL & "RoundedCorners=" & chkRoundedCorners.CheckState & ","
            strSQL = strSQL & "GradientBackground=" & chkGradientBackground.CheckState & ","
            strSQL = strSQL & "AutoSizeColumns=" & chkAutoSizeColumns.CheckState & ","
            strSQL = strSQL & "UseEmployeeSchedule=" & chkUseEmployeeSchedule.CheckState & ","
            strSQL = strSQL & "FirstDayOfWeek=@FirstDayOfWeek,"
            ' The color is written as its signed integer, the same form ReadData loads with Val.
            strSQL = strSQL & "TimeOffColor=" & intTimeOffColor & ""

            cmd = New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@FirstDayOfWeek", cmbFirstDayOfWeek.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            cn.Close()
            strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

        ' Only a changed color rewrites CellColor on every appointment whose customer name is
        ' 'Time Off'. This runs even if the settings update above failed.
        If intOriginalTimeOffColor <> intTimeOffColor Then
            RunSQL("Update " & strPublicAppInitials & "AppointmentsMain SET CellColor=" & intTimeOffColor & " where CustomerName='Time Off'", Me.Name.ToString() & ":WriteData")
        End If

    End Sub

    ''' <summary>
    ''' Called from FormClosing. It blanks the address text boxes and unticks three of the check
    ''' boxes.
    ''' </summary>
    Private Sub ClearFields()

        txtBusinessName.Text = ""
        txtStreet.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtPostalCode.Text = ""
        txtPhone.Text = ""

        chkRoundedCorners.Checked = False
        chkGradientBackground.Checked = False
        chkUseEmployeeSchedule.Checked = False

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so LoadPublicVars runs after WriteData.
    ''' </summary>
    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click

        Validations()

        ' A start time that is not a time blocks the save. A length below 1 is replaced instead.
        If booPassValidations = False Then Exit Sub

        WriteData()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Blank or non-numeric lengths give Val = 0, so "abc" and "0.5" both become 8. A blank start
    ''' time passes, while "25:00" fails IsDate and shows the message.
    ''' </summary>
    Private Sub Validations()

        booPassValidations = True

        If Val(cmbWorkdayLength.Text) < 1 Then cmbWorkdayLength.Text = "8"
        If cmbWorkdayStartTime.Text.Trim <> "" And Not IsDate(cmbWorkdayStartTime.Text) Then
            booPassValidations = False
            MsgBox("Invalid Workday Start Time.")
        End If

    End Sub

    ''' <summary>
    ''' Renames a labor rate on every customer whose LaborRate equals the old name. If no customer
    ''' matches, nothing changes.
    ''' </summary>
    Private Sub ChangeCustomerLaborRates(ByVal OldLaborRateName As String, ByVal NewLaborRateName As String)

        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()

        Try
            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            strSQL = "Update CustomersMain SET LaborRate=@NewLaborRate where LaborRate=@OldLaborRate"

            cmd = New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@NewLaborRate", NewLaborRateName)
            cmd.Parameters.AddWithValue("@OldLaborRate", OldLaborRateName)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

    End Sub

    ''' <summary>
    ''' Works like ChangeCustomerLaborRates, but on the PartMarkup column.
    ''' </summary>
    Private Sub ChangeCustomerMarkups(ByVal OldPartMarkupName As String, ByVal NewPartMarkupName As String)
        strPublicProcedureName = System.Reflection.MethodInfo.GetCurrentMethod.Name()

        Try

            cn = New SqlCeConnection(strPublicConnectionString)
            cn.Open()

            strSQL = "Update CustomersMain SET PartMarkup=@NewPartMarkup where PartMarkup=@OldPartMarkup"

            cmd = New SqlCeCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@NewPartMarkup", NewPartMarkupName)
            cmd.Parameters.AddWithValue("@OldPartMarkup", OldPartMarkupName)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            LogError(Me.Name.ToString + ": " + strPublicProcedureName + ": " + ex.Message + " ")
        End Try

    End Sub

    ''' <summary>
    ''' Each list is cleared first, so calling this again does not add duplicate items.
    ''' </summary>
    Private Sub PopulateCombos()
        Dim i As Integer

        cmbFirstDayOfWeek.Items.Clear()
        cmbFirstDayOfWeek.Items.Add("Sunday")
        cmbFirstDayOfWeek.Items.Add("Monday")
        cmbFirstDayOfWeek.Items.Add("Tuesday")
        cmbFirstDayOfWeek.Items.Add("Wednesday")
        cmbFirstDayOfWeek.Items.Add("Thursday")
        cmbFirstDayOfWeek.Items.Add("Friday")
        cmbFirstDayOfWeek.Items.Add("Saturday")

        cmbWorkdayStartTime.Items.Clear()
        cmbWorkdayStartTime.Items.Add("12:00 AM")
        cmbWorkdayStartTime.Items.Add("1:00 AM")
        cmbWorkdayStartTime.Items.Add("1:30 AM")
        cmbWorkdayStartTime.Items.Add("2:00 AM")
        cmbWorkdayStartTime.Items.Add("2:30 AM")
        cmbWorkdayStartTime.Items.Add("3:00 AM")
        cmbWorkdayStartTime.Items.Add("3:30 AM")
        cmbWorkdayStartTime.Items.Add("4:00 AM")
        cmbWorkdayStartTime.Items.Add("4:30 AM")
        cmbWorkdayStartTime.Items.Add("5:00 AM")
        cmbWorkdayStartTime.Items.Add("5:30 AM")
        cmbWorkdayStartTime.Items.Add("6:00 AM")
        cmbWorkdayStartTime.Items.Add("6:30 AM")
        cmbWorkdayStartTime.Items.Add("7:00 AM")
        cmbWorkdayStartTime.Items.Add("7:30 AM")
        cmbWorkdayStartTime.Items.Add("8:00 AM")
        cmbWorkdayStartTime.Items.Add("8:30 AM")
        cmbWorkdayStartTime.Items.Add("9:00 AM")
        cmbWorkdayStartTime.Items.Add("9:30 AM")
        cmbWorkdayStartTime.Items.Add("10:00 AM")
        cmbWorkdayStartTime.Items.Add("10:30 AM")
        cmbWorkdayStartTime.Items.Add("11:00 AM")
        cmbWorkdayStartTime.Items.Add("11:30 AM")
        cmbWorkdayStartTime.Items.Add("12:00 PM")
        cmbWorkdayStartTime.Items.Add("12:30 PM")
        cmbWorkdayStartTime.Items.Add("1:00 PM")
        cmbWorkdayStartTime.Items.Add("1:30 PM")
        cmbWorkdayStartTime.Items.Add("2:00 PM")
        cmbWorkdayStartTime.Items.Add("2:30 PM")
        cmbWorkdayStartTime.Items.Add("3:00 PM")
        cmbWorkdayStartTime.Items.Add("3:30 PM")
        cmbWorkdayStartTime.Items.Add("4:00 PM")
        cmbWorkdayStartTime.Items.Add("4:30 PM")
        cmbWorkdayStartTime.Items.Add("5:00 PM")
        cmbWorkdayStartTime.Items.Add("5:30 PM")
        cmbWorkdayStartTime.Items.Add("6:00 PM")
        cmbWorkdayStartTime.Items.Add("6:30 PM")
        cmbWorkdayStartTime.Items.Add("7:00 PM")
        cmbWorkdayStartTime.Items.Add("7:30 PM")
        cmbWorkdayStartTime.Items.Add("8:00 PM")
        cmbWorkdayStartTime.Items.Add("8:30 PM")
        cmbWorkdayStartTime.Items.Add("9:00 PM")
        cmbWorkdayStartTime.Items.Add("9:30 PM")
        cmbWorkdayStartTime.Items.Add("10:00 PM")
        cmbWorkdayStartTime.Items.Add("10:30 PM")
        cmbWorkdayStartTime.Items.Add("11:00 PM")
        cmbWorkdayStartTime.Items.Add("11:30 PM")

        ' Lengths 1 to 24 are added as integers. The lower end matches the minimum that
        ' Validations enforces.
        For i = 1 To 24
            cmbWorkdayLength.Items.Add(i)
        Next i

    End Sub

    ''' <summary>
    ''' Cancelling the dialog keeps the previous color. A chosen color reaches the database only
    ''' through Save and Close.
    ''' </summary>
    Private Sub btnTimeOffColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeOffColor.Click

        If ColorDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        intTimeOffColor = ColorDialog1.Color.ToArgb
        Me.PictureBox1.BackColor = Color.FromArgb(intTimeOffColor)

    End Sub

    Private Sub cmbWorkdayLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWorkdayLength.LostFocus
        ' Math.Round rounds halves to the even number, so 7.5 becomes 8 and 8.5 also becomes 8.
        ' Non-numeric text becomes 0.
        cmbWorkdayLength.Text = Math.Round(Val(cmbWorkdayLength.Text), 0)
    End Sub

    Private Sub txtBusinessName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBusinessName.LostFocus
        ' Every ampersand is replaced when the box loses focus, so "Smith & Co" becomes "Smith and
        ' Co".
        txtBusinessName.Text = Replace(txtBusinessName.Text, "&", "and")
    End Sub

    Private Sub txtBusinessName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusinessName.TextChanged

    End Sub
End Class
