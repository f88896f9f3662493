<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingsMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkUseEmployeeSchedule = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbFirstDayOfWeek = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnTimeOffColor = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkAutoSizeColumns = New System.Windows.Forms.CheckBox
        Me.chkGradientBackground = New System.Windows.Forms.CheckBox
        Me.chkRoundedCorners = New System.Windows.Forms.CheckBox
        Me.cmbWorkdayLength = New System.Windows.Forms.ComboBox
        Me.cmbWorkdayStartTime = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPostalCode = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBusinessName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnSaveAndClose = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUseEmployeeSchedule)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbFirstDayOfWeek)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.btnTimeOffColor)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.cmbWorkdayLength)
        Me.GroupBox1.Controls.Add(Me.cmbWorkdayStartTime)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFax)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtPostalCode)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtPhone)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtState)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCity)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtStreet)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBusinessName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 448)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'chkUseEmployeeSchedule
        '
        Me.chkUseEmployeeSchedule.AutoSize = True
        Me.chkUseEmployeeSchedule.Location = New System.Drawing.Point(135, 419)
        Me.chkUseEmployeeSchedule.Name = "chkUseEmployeeSchedule"
        Me.chkUseEmployeeSchedule.Size = New System.Drawing.Size(142, 17)
        Me.chkUseEmployeeSchedule.TabIndex = 169
        Me.chkUseEmployeeSchedule.Text = "Use Employee Schedule"
        Me.chkUseEmployeeSchedule.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 401)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 168
        Me.Label7.Text = "First Day Of Week"
        '
        'cmbFirstDayOfWeek
        '
        Me.cmbFirstDayOfWeek.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFirstDayOfWeek.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFirstDayOfWeek.FormattingEnabled = True
        Me.cmbFirstDayOfWeek.Location = New System.Drawing.Point(9, 417)
        Me.cmbFirstDayOfWeek.Name = "cmbFirstDayOfWeek"
        Me.cmbFirstDayOfWeek.Size = New System.Drawing.Size(112, 21)
        Me.cmbFirstDayOfWeek.TabIndex = 167
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(156, 358)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 38)
        Me.PictureBox1.TabIndex = 166
        Me.PictureBox1.TabStop = False
        '
        'btnTimeOffColor
        '
        Me.btnTimeOffColor.Location = New System.Drawing.Point(156, 297)
        Me.btnTimeOffColor.Name = "btnTimeOffColor"
        Me.btnTimeOffColor.Size = New System.Drawing.Size(136, 48)
        Me.btnTimeOffColor.TabIndex = 165
        Me.btnTimeOffColor.Text = "Time Off Color"
        Me.btnTimeOffColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTimeOffColor.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkAutoSizeColumns)
        Me.GroupBox4.Controls.Add(Me.chkGradientBackground)
        Me.GroupBox4.Controls.Add(Me.chkRoundedCorners)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 295)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(143, 101)
        Me.GroupBox4.TabIndex = 156
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Appointments Appearance"
        '
        'chkAutoSizeColumns
        '
        Me.chkAutoSizeColumns.AutoSize = True
        Me.chkAutoSizeColumns.Location = New System.Drawing.Point(10, 78)
        Me.chkAutoSizeColumns.Name = "chkAutoSizeColumns"
        Me.chkAutoSizeColumns.Size = New System.Drawing.Size(114, 17)
        Me.chkAutoSizeColumns.TabIndex = 106
        Me.chkAutoSizeColumns.Text = "Auto Size Columns"
        Me.chkAutoSizeColumns.UseVisualStyleBackColor = True
        '
        'chkGradientBackground
        '
        Me.chkGradientBackground.AutoSize = True
        Me.chkGradientBackground.Location = New System.Drawing.Point(10, 56)
        Me.chkGradientBackground.Name = "chkGradientBackground"
        Me.chkGradientBackground.Size = New System.Drawing.Size(127, 17)
        Me.chkGradientBackground.TabIndex = 105
        Me.chkGradientBackground.Text = "Gradient Background"
        Me.chkGradientBackground.UseVisualStyleBackColor = True
        '
        'chkRoundedCorners
        '
        Me.chkRoundedCorners.AutoSize = True
        Me.chkRoundedCorners.Location = New System.Drawing.Point(10, 33)
        Me.chkRoundedCorners.Name = "chkRoundedCorners"
        Me.chkRoundedCorners.Size = New System.Drawing.Size(109, 17)
        Me.chkRoundedCorners.TabIndex = 104
        Me.chkRoundedCorners.Text = "Rounded Corners"
        Me.chkRoundedCorners.UseVisualStyleBackColor = True
        '
        'cmbWorkdayLength
        '
        Me.cmbWorkdayLength.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbWorkdayLength.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWorkdayLength.FormattingEnabled = True
        Me.cmbWorkdayLength.Location = New System.Drawing.Point(156, 259)
        Me.cmbWorkdayLength.Name = "cmbWorkdayLength"
        Me.cmbWorkdayLength.Size = New System.Drawing.Size(61, 21)
        Me.cmbWorkdayLength.TabIndex = 13
        '
        'cmbWorkdayStartTime
        '
        Me.cmbWorkdayStartTime.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbWorkdayStartTime.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWorkdayStartTime.FormattingEnabled = True
        Me.cmbWorkdayStartTime.Location = New System.Drawing.Point(6, 259)
        Me.cmbWorkdayStartTime.Name = "cmbWorkdayStartTime"
        Me.cmbWorkdayStartTime.Size = New System.Drawing.Size(112, 21)
        Me.cmbWorkdayStartTime.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(153, 243)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "Workday Length (Hrs)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 153
        Me.Label9.Text = "Workday Start Time"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(156, 210)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(121, 20)
        Me.txtFax.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(153, 194)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 13)
        Me.Label12.TabIndex = 114
        Me.Label12.Text = "Fax"
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Location = New System.Drawing.Point(156, 164)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(121, 20)
        Me.txtPostalCode.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(153, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 112
        Me.Label10.Text = "Postal Code"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(6, 210)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(121, 20)
        Me.txtPhone.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Phone"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(6, 164)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(121, 20)
        Me.txtState.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "State"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(6, 120)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(159, 20)
        Me.txtCity.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "City"
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(6, 75)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(282, 20)
        Me.txtStreet.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Street"
        '
        'txtBusinessName
        '
        Me.txtBusinessName.Location = New System.Drawing.Point(6, 30)
        Me.txtBusinessName.Name = "txtBusinessName"
        Me.txtBusinessName.Size = New System.Drawing.Size(282, 20)
        Me.txtBusinessName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Business Name"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(13, 466)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(44, 35)
        Me.PictureBox2.TabIndex = 154
        Me.PictureBox2.TabStop = False
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Image = My.Resources.Resources.ok
        Me.btnSaveAndClose.Location = New System.Drawing.Point(110, 466)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(97, 41)
        Me.btnSaveAndClose.TabIndex = 153
        Me.btnSaveAndClose.Text = "Save and Close"
        Me.btnSaveAndClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveAndClose.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(213, 466)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(97, 41)
        Me.btnClose.TabIndex = 152
        Me.btnClose.Text = "Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmSettingsMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(325, 518)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettingsMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbWorkdayLength As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWorkdayStartTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBusinessName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUseEmployeeSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbFirstDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTimeOffColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoSizeColumns As System.Windows.Forms.CheckBox
    Friend WithEvents chkGradientBackground As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoundedCorners As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
