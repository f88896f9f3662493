Imports Xunit

''' <summary>S1 splash, S2 main window, S10 settings.</summary>
Public Class SplashTests
    Inherits SalonTest

    Public Sub New()
        ' Passing False skips the base constructor's splash, so the test itself makes the first
        ' start against unseeded tables.
        MyBase.New(False)
    End Sub

    <Fact>
    Public Sub S1_FirstStartSeedsTheSettingsOnceAndShowsTheLicenceAndVersion()
        ' On the first start BusinessName is still empty, so the label ends right after "Licensed
        ' to: ". The version shows only major and minor, as in "ver. 1.2".
        Using objSplash As New frmToolsSplash
            objSplash.Show()
            Assert.Equal("This software is Licensed to: ", objSplash.lblLicensedTo.Text)
            Assert.Matches("^ver\. \d+\.\d+$", objSplash.lblVersion.Text)
        End Using
        ' The first Show seeds one SettingsMain row with Tax1 as the first tax name and one
        ' SettingsAp row with Sunday as the first day.
        Assert.Equal("Tax1", Query("select Tax1Name from SettingsMain").Single()(0))
        Assert.Equal("Sunday", Query("select FirstDayOfWeek from SettingsAp").Single()(0))

        ' A second start reads the stored business name into the label.
        Execute("update SettingsMain set BusinessName='Cuts and Color'")
        Using objSplash As New frmToolsSplash
            objSplash.Show()
            Assert.Equal("This software is Licensed to: Cuts and Color", objSplash.lblLicensedTo.Text)
        End Using
        ' Seeding happens once: the second start adds no rows.
        Assert.Single(Query("select ID from SettingsMain"))
        Assert.Single(Query("select ID from SettingsAp"))
        Assert.Empty(LogLines())
    End Sub
End Class

Public Class SettingsTests
    Inherits SalonTest

    <Fact>
    Public Sub S10_S2_SettingsSavesWhatItShowsAndTheMainCaptionFollows()
        ' Both rows share colour 5, but only the 'Time Off' row should take the new time-off
        ' colour (see the CellColor check below).
        Execute("insert into ApAppointmentsMain (CustomerName, CellColor, Deleted) values ('Time Off', 5, 0)")
        Execute("insert into ApAppointmentsMain (CustomerName, CellColor, Deleted) values ('Jane Doe', 5, 0)")
        Dim objSettings As New frmSettingsMain
        objSettings.Show()
        objSettings.txtBusinessName.Text = "Cuts and Color"
        objSettings.txtCity.Text = "Springfield"
        objSettings.cmbWorkdayStartTime.Text = "9:00 AM"
        objSettings.cmbWorkdayLength.Text = "8"
        objSettings.chkRoundedCorners.Checked = False
        objSettings.chkUseEmployeeSchedule.Checked = True
        objSettings.cmbFirstDayOfWeek.Text = "Monday"
        objSettings.ColorDialog1.Color = Color.FromArgb(255, 10, 20, 30)
        ' The handler has to be registered before the button is clicked, because ShowDialog
        ' blocks. The handler presses OK on the visible DialogForm, which accepts
        ' ColorDialog1.Color as it was set above.
        WhenShown(Of Form)(Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick(), Function(f) f.GetType().Name = "DialogForm")
        objSettings.btnTimeOffColor.PerformClick()
        objSettings.btnSaveAndClose.PerformClick()

        Dim arrMain As Object() = Query("select BusinessName, City, WorkdayStartTime, WorkdayEndTime, WorkdayLength from SettingsMain").Single()
        Assert.Equal({"Cuts and Color", "Springfield", "9:00 AM"}, arrMain.Take(3).ToArray())
        ' The end time is derived rather than entered: a 9:00 AM start plus a length of 8 hours
        ' gives 17:00.
        Assert.Equal(New TimeSpan(17, 0, 0), CDate(arrMain(3)).TimeOfDay)
        Assert.Equal(8D, arrMain(4))
        Dim arrAp As Object() = Query("select RoundedCorners, GradientBackground, UseEmployeeSchedule, TimeOffColor, FirstDayOfWeek from SettingsAp").Single()
        ' GradientBackground is never touched on the form, yet it is expected to be True; its
        ' seeded value is kept.
        Assert.Equal({False, True, True}, arrAp.Take(3).ToArray())
        Assert.Equal("Monday", arrAp(4))
        ' The colour is stored as its ARGB integer and read back as a Decimal.
        Assert.Equal(CDec(Color.FromArgb(255, 10, 20, 30).ToArgb()), arrAp(3))
        Assert.Equal({CDec(Color.FromArgb(255, 10, 20, 30).ToArgb()), 5D}, Query("select CellColor from ApAppointmentsMain order by ID").Select(Function(r) r(0)).ToArray())
        ' Closing Settings reloads the main window's variables and caption.
        Assert.Equal("Smart Salon Appointments - Cuts and Color", Forms.frmMain.Text)
        ' The shared start time changes too, not only the caption.
        Assert.Equal("9:00 AM", strPublicWorkdayStartTime)

        ' Opened again, it shows what was saved; an empty length is saved as 8.
        objSettings = New frmSettingsMain
        objSettings.Show()
        Assert.Equal("Cuts and Color", objSettings.txtBusinessName.Text)
        Assert.Equal("9:00 AM", objSettings.cmbWorkdayStartTime.Text)
        Assert.True(objSettings.chkUseEmployeeSchedule.Checked)
        Assert.False(objSettings.chkRoundedCorners.Checked)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), objSettings.PictureBox1.BackColor.ToArgb())
        objSettings.cmbWorkdayLength.Text = ""
        objSettings.btnSaveAndClose.PerformClick()
        Assert.Equal(8D, Query("select WorkdayLength from SettingsMain").Single()(0))
        Assert.Empty(LogLines())
    End Sub

    <Fact>
    Public Sub S10_AStartTimeThatIsNoTimeIsRefusedAndARecolourThatFailsIsShown()
        ' The timer is started first so the validation box raised during Save is answered with its
        ' first button and its text is recorded.
        AnswerMessageBoxes()
        Dim objSettings As New frmSettingsMain
        objSettings.Show()
        objSettings.txtBusinessName.Text = "Cuts and Color"
        ' "soon" is not a time, so Save is refused before anything is written: the form stays open
        ' and BusinessName is still the seeded empty string.
        objSettings.cmbWorkdayStartTime.Text = "soon"
        objSettings.btnSaveAndClose.PerformClick()
        Assert.True(objSettings.Visible)
        Assert.Equal({"Invalid Workday Start Time."}, Messages.ToArray())
        Assert.Equal("", Query("select BusinessName from SettingsMain").Single()(0))

        Execute("insert into ApAppointmentsMain (CustomerName, CellColor, Deleted) values ('Time Off', 5, 0)")
        ' The trigger makes SQLite abort every update of ApAppointmentsMain, so recolouring the
        ' time-off rows fails.
        Execute("CREATE TRIGGER Locked BEFORE UPDATE ON ApAppointmentsMain BEGIN SELECT RAISE(ABORT, 'locked'); END")
        objSettings.cmbWorkdayStartTime.Text = "9:00 AM"
        objSettings.ColorDialog1.Color = Color.Blue
        WhenShown(Of Form)(Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick(), Function(f) f.GetType().Name = "DialogForm")
        objSettings.btnTimeOffColor.PerformClick()
        objSettings.btnSaveAndClose.PerformClick()
        ' The failure adds a second message ending with the database's 'locked' text. The settings
        ' are saved all the same.
        Assert.Equal(2, Messages.Count)
        Assert.EndsWith("locked", Messages(1))
        Assert.Equal("Cuts and Color", Query("select BusinessName from SettingsMain").Single()(0))
    End Sub
End Class
