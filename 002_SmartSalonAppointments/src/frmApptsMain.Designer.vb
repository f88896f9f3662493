<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApptsMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApptsMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToVCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.rad30MinuteInterval = New System.Windows.Forms.RadioButton
        Me.txtServiceDescription = New System.Windows.Forms.TextBox
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.rad15MinuteInterval = New System.Windows.Forms.RadioButton
        Me.Schedule1 = New Gravitybox.Controls.Schedule
        Me.btnMonthView = New System.Windows.Forms.Button
        Me.btnWeekView = New System.Windows.Forms.Button
        Me.btnDayView = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ToAddAnAppointmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToDeleteAnAppointmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.rad5MinuteInterval = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsToolStripMenuItem, Me.ToAddAnAppointmentToolStripMenuItem, Me.ToDeleteAnAppointmentToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(883, 24)
        Me.MenuStrip1.TabIndex = 113
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToVCalendarToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'ExportToVCalendarToolStripMenuItem
        '
        Me.ExportToVCalendarToolStripMenuItem.Name = "ExportToVCalendarToolStripMenuItem"
        Me.ExportToVCalendarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExportToVCalendarToolStripMenuItem.Text = "&Export to VCalendar"
        '
        'rad30MinuteInterval
        '
        Me.rad30MinuteInterval.AutoSize = True
        Me.rad30MinuteInterval.BackColor = System.Drawing.Color.Transparent
        Me.rad30MinuteInterval.Location = New System.Drawing.Point(172, 395)
        Me.rad30MinuteInterval.Name = "rad30MinuteInterval"
        Me.rad30MinuteInterval.Size = New System.Drawing.Size(72, 17)
        Me.rad30MinuteInterval.TabIndex = 119
        Me.rad30MinuteInterval.Text = "30 Minute"
        Me.rad30MinuteInterval.UseVisualStyleBackColor = False
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.Location = New System.Drawing.Point(18, 261)
        Me.txtServiceDescription.Multiline = True
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.ReadOnly = True
        Me.txtServiceDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtServiceDescription.Size = New System.Drawing.Size(227, 128)
        Me.txtServiceDescription.TabIndex = 121
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(18, 75)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 120
        '
        'rad15MinuteInterval
        '
        Me.rad15MinuteInterval.AutoSize = True
        Me.rad15MinuteInterval.BackColor = System.Drawing.Color.Transparent
        Me.rad15MinuteInterval.Checked = True
        Me.rad15MinuteInterval.Location = New System.Drawing.Point(94, 395)
        Me.rad15MinuteInterval.Name = "rad15MinuteInterval"
        Me.rad15MinuteInterval.Size = New System.Drawing.Size(72, 17)
        Me.rad15MinuteInterval.TabIndex = 122
        Me.rad15MinuteInterval.TabStop = True
        Me.rad15MinuteInterval.Text = "15 Minute"
        Me.rad15MinuteInterval.UseVisualStyleBackColor = False
        '
        'Schedule1
        '
        Me.Schedule1.AllowCopy = False
        Me.Schedule1.AllowDrop = True
        Me.Schedule1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Schedule1.Appearance.FontSize = 10.0!
        Me.Schedule1.Appearance.ForeColor = System.Drawing.Color.DarkGray
        Me.Schedule1.Appearance.ItemLineColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Schedule1.Appearance.ItemLineWidth = 2
        Me.Schedule1.Appearance.Key = "9dba5bb1-43d7-4df0-ae6f-3443a8f5c79f"
        Me.Schedule1.Appearance.MajorLineColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Schedule1.Appearance.MajorLineWidth = 1
        Me.Schedule1.Appearance.MinorLineColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Schedule1.Appearance.MinorLineWidth = 1
        Me.Schedule1.Appearance.NoFill = False
        Me.Schedule1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schedule1.BackColor = System.Drawing.Color.White
        Me.Schedule1.ColumnHeader.Appearance.Alignment = System.Drawing.StringAlignment.Center
        Me.Schedule1.ColumnHeader.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.Schedule1.ColumnHeader.Appearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Schedule1.ColumnHeader.Appearance.FontSize = 10.0!
        Me.Schedule1.ColumnHeader.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedule1.ColumnHeader.Appearance.Key = "59db8a01-6f38-499c-9602-5b30def34a60"
        Me.Schedule1.ColumnHeader.Appearance.NoFill = False
        Me.Schedule1.ColumnHeader.Size = 100
        Me.Schedule1.DayLength = 16
        Me.Schedule1.DefaultAppointmentAppearance.FontSize = 10.0!
        Me.Schedule1.DefaultAppointmentAppearance.Key = "2f828c5a-83cd-423c-aa90-737047aef3c2"
        Me.Schedule1.DefaultAppointmentAppearance.NoFill = False
        Me.Schedule1.DefaultAppointmentHeaderAppearance.FontSize = 10.0!
        Me.Schedule1.DefaultAppointmentHeaderAppearance.Key = "d211dc56-f730-48e6-a04b-6e4d5d0008a2"
        Me.Schedule1.DefaultAppointmentHeaderAppearance.NoFill = False
        Me.Schedule1.EndTime = New Date(1, 1, 2, 0, 0, 0, 0)
        Me.Schedule1.ErrorHanding = Gravitybox.Controls.Schedule.ErrorHandlingConstants.ShowMessageBoxes
        Me.Schedule1.EventHeader.AllowExpand = True
        Me.Schedule1.EventHeader.Appearance.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Schedule1.EventHeader.Appearance.FontSize = 10.0!
        Me.Schedule1.EventHeader.Appearance.Key = "d8244534-9b14-4155-a143-2073ba8c103b"
        Me.Schedule1.EventHeader.Appearance.NoFill = False
        Me.Schedule1.EventHeader.ExpandAppearance.BackColor = System.Drawing.Color.LightYellow
        Me.Schedule1.EventHeader.ExpandAppearance.FontSize = 10.0!
        Me.Schedule1.EventHeader.ExpandAppearance.Key = "fd1e6f8b-90bd-4640-882f-46cd7dc65344"
        Me.Schedule1.EventHeader.ExpandAppearance.NoFill = False
        Me.Schedule1.FirstDayOfWeek = System.DayOfWeek.Tuesday
        Me.Schedule1.Location = New System.Drawing.Point(257, 27)
        Me.Schedule1.MaxDate = New Date(2050, 1, 10, 0, 0, 0, 0)
        Me.Schedule1.MinDate = New Date(2004, 1, 1, 0, 0, 0, 0)
        Me.Schedule1.Name = "Schedule1"
        Me.Schedule1.RowHeader.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.Schedule1.RowHeader.Appearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Schedule1.RowHeader.Appearance.FontSize = 10.0!
        Me.Schedule1.RowHeader.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedule1.RowHeader.Appearance.Key = "efe5d1ad-b58c-4617-b61f-5cb49f446fa1"
        Me.Schedule1.RowHeader.Appearance.NoFill = False
        Me.Schedule1.RowHeader.Size = 20
        Me.Schedule1.SelectedAppointmentAppearance.BorderWidth = 3
        Me.Schedule1.SelectedAppointmentAppearance.FontSize = 10.0!
        Me.Schedule1.SelectedAppointmentAppearance.Key = "98df2638-811f-4a62-85e1-06fd42ac633b"
        Me.Schedule1.SelectedAppointmentAppearance.NoFill = False
        Me.Schedule1.SelectedAppointmentHeaderAppearance.BorderWidth = 3
        Me.Schedule1.SelectedAppointmentHeaderAppearance.FontSize = 10.0!
        Me.Schedule1.SelectedAppointmentHeaderAppearance.Key = "eb5966ae-3eb2-4688-8982-ec92969f7cc1"
        Me.Schedule1.SelectedAppointmentHeaderAppearance.NoFill = False
        Me.Schedule1.Selector.Appearance.BackColor = System.Drawing.SystemColors.Highlight
        Me.Schedule1.Selector.Appearance.FontSize = 10.0!
        Me.Schedule1.Selector.Appearance.Key = "0baa2934-8d33-4a38-847a-5156ef45b222"
        Me.Schedule1.Selector.Appearance.NoFill = False
        Me.Schedule1.Size = New System.Drawing.Size(614, 563)
        Me.Schedule1.StartTime = New Date(1, 1, 1, 8, 0, 0, 0)
        Me.Schedule1.TabIndex = 123
        Me.Schedule1.TimeMarker.Appearance.FontSize = 10.0!
        Me.Schedule1.TimeMarker.Appearance.Key = "b1473ae5-1c18-4d96-a413-51027e12b28f"
        Me.Schedule1.TimeMarker.Appearance.NoFill = False
        '
        'btnMonthView
        '
        Me.btnMonthView.BackColor = System.Drawing.Color.Transparent
        Me.btnMonthView.FlatAppearance.BorderSize = 0
        Me.btnMonthView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonthView.Image = My.Resources.Resources._0177_calendar
        Me.btnMonthView.Location = New System.Drawing.Point(170, 28)
        Me.btnMonthView.Name = "btnMonthView"
        Me.btnMonthView.Size = New System.Drawing.Size(75, 44)
        Me.btnMonthView.TabIndex = 117
        Me.btnMonthView.Text = "Month View"
        Me.btnMonthView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnMonthView.UseVisualStyleBackColor = False
        '
        'btnWeekView
        '
        Me.btnWeekView.BackColor = System.Drawing.Color.Transparent
        Me.btnWeekView.FlatAppearance.BorderSize = 0
        Me.btnWeekView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWeekView.Image = My.Resources.Resources._0177_calendar
        Me.btnWeekView.Location = New System.Drawing.Point(94, 28)
        Me.btnWeekView.Name = "btnWeekView"
        Me.btnWeekView.Size = New System.Drawing.Size(75, 44)
        Me.btnWeekView.TabIndex = 116
        Me.btnWeekView.Text = "Week View"
        Me.btnWeekView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWeekView.UseVisualStyleBackColor = False
        '
        'btnDayView
        '
        Me.btnDayView.BackColor = System.Drawing.Color.Transparent
        Me.btnDayView.FlatAppearance.BorderSize = 0
        Me.btnDayView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDayView.Image = My.Resources.Resources._0177_calendar
        Me.btnDayView.Location = New System.Drawing.Point(18, 28)
        Me.btnDayView.Name = "btnDayView"
        Me.btnDayView.Size = New System.Drawing.Size(75, 44)
        Me.btnDayView.TabIndex = 115
        Me.btnDayView.Text = "Day View"
        Me.btnDayView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDayView.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(18, 418)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(227, 41)
        Me.btnClose.TabIndex = 124
        Me.btnClose.Text = "Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToAddAnAppointmentToolStripMenuItem
        '
        Me.ToAddAnAppointmentToolStripMenuItem.Name = "ToAddAnAppointmentToolStripMenuItem"
        Me.ToAddAnAppointmentToolStripMenuItem.Size = New System.Drawing.Size(150, 20)
        Me.ToAddAnAppointmentToolStripMenuItem.Text = "To &Add An Appointment"
        '
        'ToDeleteAnAppointmentToolStripMenuItem
        '
        Me.ToDeleteAnAppointmentToolStripMenuItem.Name = "ToDeleteAnAppointmentToolStripMenuItem"
        Me.ToDeleteAnAppointmentToolStripMenuItem.Size = New System.Drawing.Size(159, 20)
        Me.ToDeleteAnAppointmentToolStripMenuItem.Text = "To &Delete an Appointment"
        '
        'rad5MinuteInterval
        '
        Me.rad5MinuteInterval.AutoSize = True
        Me.rad5MinuteInterval.BackColor = System.Drawing.Color.Transparent
        Me.rad5MinuteInterval.Location = New System.Drawing.Point(22, 395)
        Me.rad5MinuteInterval.Name = "rad5MinuteInterval"
        Me.rad5MinuteInterval.Size = New System.Drawing.Size(66, 17)
        Me.rad5MinuteInterval.TabIndex = 125
        Me.rad5MinuteInterval.Text = "5 Minute"
        Me.rad5MinuteInterval.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(18, 242)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Appointment Details"
        '
        'frmApptsMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.background13
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(883, 602)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rad5MinuteInterval)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Schedule1)
        Me.Controls.Add(Me.rad15MinuteInterval)
        Me.Controls.Add(Me.btnMonthView)
        Me.Controls.Add(Me.rad30MinuteInterval)
        Me.Controls.Add(Me.btnWeekView)
        Me.Controls.Add(Me.btnDayView)
        Me.Controls.Add(Me.txtServiceDescription)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmApptsMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointments"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToVCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMonthView As System.Windows.Forms.Button
    Friend WithEvents rad30MinuteInterval As System.Windows.Forms.RadioButton
    Friend WithEvents btnWeekView As System.Windows.Forms.Button
    Friend WithEvents btnDayView As System.Windows.Forms.Button
    Friend WithEvents txtServiceDescription As System.Windows.Forms.TextBox
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents rad15MinuteInterval As System.Windows.Forms.RadioButton
    Friend WithEvents Schedule1 As Gravitybox.Controls.Schedule
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToAddAnAppointmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToDeleteAnAppointmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rad5MinuteInterval As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
