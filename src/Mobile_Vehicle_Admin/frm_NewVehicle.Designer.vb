Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_NewVehicle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_NewVehicle))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tb_tank = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.bt_browse = New System.Windows.Forms.Button
        Me.tb_picture = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tb_ID = New System.Windows.Forms.TextBox
        Me.tb_licenseplate = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.num_odometer = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.num_year = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rb_motorcycle = New System.Windows.Forms.RadioButton
        Me.rb_truck = New System.Windows.Forms.RadioButton
        Me.rb_car = New System.Windows.Forms.RadioButton
        Me.tb_name = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.tb_coveragedetails = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tb_policynumber = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tb_agentphone = New System.Windows.Forms.TextBox
        Me.tb_agentname = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.tb_address = New System.Windows.Forms.TextBox
        Me.tb_phone = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tb_dealername = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.tb_notes = New System.Windows.Forms.TextBox
        Me.bt_ok = New System.Windows.Forms.Button
        Me.bt_cancel = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.num_odometer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 245)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tb_tank)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.bt_browse)
        Me.TabPage1.Controls.Add(Me.tb_picture)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.tb_ID)
        Me.TabPage1.Controls.Add(Me.tb_licenseplate)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.num_odometer)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.num_year)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.tb_name)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(352, 219)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tb_tank
        '
        Me.tb_tank.Location = New System.Drawing.Point(109, 111)
        Me.tb_tank.Name = "tb_tank"
        Me.tb_tank.Size = New System.Drawing.Size(53, 20)
        Me.tb_tank.TabIndex = 15
        Me.tb_tank.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Tank (max. vol.):"
        '
        'bt_browse
        '
        Me.bt_browse.Location = New System.Drawing.Point(298, 187)
        Me.bt_browse.Name = "bt_browse"
        Me.bt_browse.Size = New System.Drawing.Size(39, 23)
        Me.bt_browse.TabIndex = 13
        Me.bt_browse.Text = ". . ."
        Me.bt_browse.UseVisualStyleBackColor = True
        '
        'tb_picture
        '
        Me.tb_picture.Location = New System.Drawing.Point(109, 189)
        Me.tb_picture.Name = "tb_picture"
        Me.tb_picture.Size = New System.Drawing.Size(183, 20)
        Me.tb_picture.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Picture:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Vehicle ID:"
        '
        'tb_ID
        '
        Me.tb_ID.Location = New System.Drawing.Point(109, 163)
        Me.tb_ID.Name = "tb_ID"
        Me.tb_ID.Size = New System.Drawing.Size(228, 20)
        Me.tb_ID.TabIndex = 9
        '
        'tb_licenseplate
        '
        Me.tb_licenseplate.Location = New System.Drawing.Point(109, 137)
        Me.tb_licenseplate.Name = "tb_licenseplate"
        Me.tb_licenseplate.Size = New System.Drawing.Size(228, 20)
        Me.tb_licenseplate.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "License plate:"
        '
        'num_odometer
        '
        Me.num_odometer.Location = New System.Drawing.Point(264, 85)
        Me.num_odometer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.num_odometer.Name = "num_odometer"
        Me.num_odometer.Size = New System.Drawing.Size(73, 20)
        Me.num_odometer.TabIndex = 6
        Me.num_odometer.ThousandsSeparator = True
        Me.num_odometer.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(168, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Current Odometer:"
        '
        'num_year
        '
        Me.num_year.Location = New System.Drawing.Point(109, 85)
        Me.num_year.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.num_year.Name = "num_year"
        Me.num_year.Size = New System.Drawing.Size(53, 20)
        Me.num_year.TabIndex = 4
        Me.num_year.Value = New Decimal(New Integer() {2002, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(71, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Year:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_motorcycle)
        Me.GroupBox1.Controls.Add(Me.rb_truck)
        Me.GroupBox1.Controls.Add(Me.rb_car)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(321, 47)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vehicle Type"
        '
        'rb_motorcycle
        '
        Me.rb_motorcycle.AutoSize = True
        Me.rb_motorcycle.Location = New System.Drawing.Point(219, 19)
        Me.rb_motorcycle.Name = "rb_motorcycle"
        Me.rb_motorcycle.Size = New System.Drawing.Size(77, 17)
        Me.rb_motorcycle.TabIndex = 4
        Me.rb_motorcycle.Text = "Motorcycle"
        Me.rb_motorcycle.UseVisualStyleBackColor = True
        '
        'rb_truck
        '
        Me.rb_truck.AutoSize = True
        Me.rb_truck.Location = New System.Drawing.Point(137, 19)
        Me.rb_truck.Name = "rb_truck"
        Me.rb_truck.Size = New System.Drawing.Size(53, 17)
        Me.rb_truck.TabIndex = 3
        Me.rb_truck.Text = "Truck"
        Me.rb_truck.UseVisualStyleBackColor = True
        '
        'rb_car
        '
        Me.rb_car.AutoSize = True
        Me.rb_car.Checked = True
        Me.rb_car.Location = New System.Drawing.Point(6, 19)
        Me.rb_car.Name = "rb_car"
        Me.rb_car.Size = New System.Drawing.Size(113, 17)
        Me.rb_car.TabIndex = 0
        Me.rb_car.TabStop = True
        Me.rb_car.Text = "Passenger Vehicle"
        Me.rb_car.UseVisualStyleBackColor = True
        '
        'tb_name
        '
        Me.tb_name.Location = New System.Drawing.Point(109, 59)
        Me.tb_name.Name = "tb_name"
        Me.tb_name.Size = New System.Drawing.Size(228, 20)
        Me.tb_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DateTimePicker1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.tb_coveragedetails)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.tb_policynumber)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.tb_agentphone)
        Me.TabPage2.Controls.Add(Me.tb_agentname)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(352, 219)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Insurance"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(99, 156)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(109, 20)
        Me.DateTimePicker1.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Expiration date:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Coverage details:"
        '
        'tb_coveragedetails
        '
        Me.tb_coveragedetails.Location = New System.Drawing.Point(99, 100)
        Me.tb_coveragedetails.Multiline = True
        Me.tb_coveragedetails.Name = "tb_coveragedetails"
        Me.tb_coveragedetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_coveragedetails.Size = New System.Drawing.Size(228, 51)
        Me.tb_coveragedetails.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Policy number:"
        '
        'tb_policynumber
        '
        Me.tb_policynumber.Location = New System.Drawing.Point(99, 74)
        Me.tb_policynumber.Name = "tb_policynumber"
        Me.tb_policynumber.Size = New System.Drawing.Size(228, 20)
        Me.tb_policynumber.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Agent phone:"
        '
        'tb_agentphone
        '
        Me.tb_agentphone.Location = New System.Drawing.Point(99, 48)
        Me.tb_agentphone.Name = "tb_agentphone"
        Me.tb_agentphone.Size = New System.Drawing.Size(228, 20)
        Me.tb_agentphone.TabIndex = 3
        '
        'tb_agentname
        '
        Me.tb_agentname.Location = New System.Drawing.Point(99, 22)
        Me.tb_agentname.Name = "tb_agentname"
        Me.tb_agentname.Size = New System.Drawing.Size(228, 20)
        Me.tb_agentname.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Agent name:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.tb_address)
        Me.TabPage3.Controls.Add(Me.tb_phone)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.tb_dealername)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(352, 219)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dealer"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(45, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Address:"
        '
        'tb_address
        '
        Me.tb_address.Location = New System.Drawing.Point(99, 74)
        Me.tb_address.Multiline = True
        Me.tb_address.Name = "tb_address"
        Me.tb_address.Size = New System.Drawing.Size(228, 59)
        Me.tb_address.TabIndex = 7
        '
        'tb_phone
        '
        Me.tb_phone.Location = New System.Drawing.Point(99, 48)
        Me.tb_phone.Name = "tb_phone"
        Me.tb_phone.Size = New System.Drawing.Size(228, 20)
        Me.tb_phone.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(52, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Phone:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Dealer name:"
        '
        'tb_dealername
        '
        Me.tb_dealername.Location = New System.Drawing.Point(99, 22)
        Me.tb_dealername.Name = "tb_dealername"
        Me.tb_dealername.Size = New System.Drawing.Size(228, 20)
        Me.tb_dealername.TabIndex = 3
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tb_notes)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(352, 219)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Notes"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'tb_notes
        '
        Me.tb_notes.Location = New System.Drawing.Point(6, 6)
        Me.tb_notes.Multiline = True
        Me.tb_notes.Name = "tb_notes"
        Me.tb_notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_notes.Size = New System.Drawing.Size(340, 207)
        Me.tb_notes.TabIndex = 8
        '
        'bt_ok
        '
        Me.bt_ok.Location = New System.Drawing.Point(216, 263)
        Me.bt_ok.Name = "bt_ok"
        Me.bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.bt_ok.TabIndex = 1
        Me.bt_ok.Text = "OK"
        Me.bt_ok.UseVisualStyleBackColor = True
        '
        'bt_cancel
        '
        Me.bt_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_cancel.Location = New System.Drawing.Point(297, 263)
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(75, 23)
        Me.bt_cancel.TabIndex = 2
        Me.bt_cancel.Text = "Cancel"
        Me.bt_cancel.UseVisualStyleBackColor = True
        '
        'frm_NewVehicle
        '
        Me.AcceptButton = Me.bt_ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.bt_cancel
        Me.ClientSize = New System.Drawing.Size(386, 291)
        Me.Controls.Add(Me.bt_cancel)
        Me.Controls.Add(Me.bt_ok)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_NewVehicle"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Properties"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.num_odometer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tb_name As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_motorcycle As System.Windows.Forms.RadioButton
    Friend WithEvents rb_truck As System.Windows.Forms.RadioButton
    Friend WithEvents rb_car As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents num_year As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_picture As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tb_ID As System.Windows.Forms.TextBox
    Friend WithEvents tb_licenseplate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents num_odometer As System.Windows.Forms.NumericUpDown
    Friend WithEvents bt_browse As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tb_policynumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_agentphone As System.Windows.Forms.TextBox
    Friend WithEvents tb_agentname As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bt_ok As System.Windows.Forms.Button
    Friend WithEvents bt_cancel As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tb_coveragedetails As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tb_address As System.Windows.Forms.TextBox
    Friend WithEvents tb_phone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tb_dealername As System.Windows.Forms.TextBox
    Friend WithEvents tb_notes As System.Windows.Forms.TextBox
    Friend WithEvents tb_tank As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
End Namespace
