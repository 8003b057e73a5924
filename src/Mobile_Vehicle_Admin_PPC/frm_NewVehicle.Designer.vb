Namespace Mobile_Vehicle_Admin_PPC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_NewVehicle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents rb_motorcycle As System.Windows.Forms.RadioButton
    Friend WithEvents rb_truck As System.Windows.Forms.RadioButton
    Friend WithEvents rb_car As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents num_year As System.Windows.Forms.NumericUpDown
    Friend WithEvents tb_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_tank As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents num_odometer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tb_licenseplate As System.Windows.Forms.TextBox
    Friend WithEvents tb_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bt_browse As System.Windows.Forms.Button
    Friend WithEvents tb_picture As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_agentname As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tb_coveragedetails As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tb_policynumber As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tb_agentphone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tb_address As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tb_phone As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tb_dealername As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tb_notes As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.bt_browse = New System.Windows.Forms.Button
        Me.tb_picture = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tb_ID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tb_licenseplate = New System.Windows.Forms.TextBox
        Me.tb_tank = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.num_odometer = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.num_year = New System.Windows.Forms.NumericUpDown
        Me.tb_name = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rb_motorcycle = New System.Windows.Forms.RadioButton
        Me.rb_truck = New System.Windows.Forms.RadioButton
        Me.rb_car = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.tb_coveragedetails = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tb_policynumber = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tb_agentphone = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tb_agentname = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.tb_address = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.tb_phone = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tb_dealername = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.tb_notes = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "OK"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.bt_browse)
        Me.TabPage1.Controls.Add(Me.tb_picture)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.tb_ID)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.tb_licenseplate)
        Me.TabPage1.Controls.Add(Me.tb_tank)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.num_odometer)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.num_year)
        Me.TabPage1.Controls.Add(Me.tb_name)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.rb_motorcycle)
        Me.TabPage1.Controls.Add(Me.rb_truck)
        Me.TabPage1.Controls.Add(Me.rb_car)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "Details"
        '
        'bt_browse
        '
        Me.bt_browse.Location = New System.Drawing.Point(178, 307)
        Me.bt_browse.Name = "bt_browse"
        Me.bt_browse.Size = New System.Drawing.Size(42, 21)
        Me.bt_browse.TabIndex = 25
        Me.bt_browse.Text = ". . ."
        '
        'tb_picture
        '
        Me.tb_picture.Location = New System.Drawing.Point(58, 307)
        Me.tb_picture.Name = "tb_picture"
        Me.tb_picture.Size = New System.Drawing.Size(114, 21)
        Me.tb_picture.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 307)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 20)
        Me.Label8.Text = "Picture:"
        '
        'tb_ID
        '
        Me.tb_ID.Location = New System.Drawing.Point(8, 280)
        Me.tb_ID.Name = "tb_ID"
        Me.tb_ID.Size = New System.Drawing.Size(212, 21)
        Me.tb_ID.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 261)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(212, 20)
        Me.Label7.Text = "Vehicle ID:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 214)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 20)
        Me.Label6.Text = "License Plate:"
        '
        'tb_licenseplate
        '
        Me.tb_licenseplate.Location = New System.Drawing.Point(8, 237)
        Me.tb_licenseplate.Name = "tb_licenseplate"
        Me.tb_licenseplate.Size = New System.Drawing.Size(212, 21)
        Me.tb_licenseplate.TabIndex = 16
        '
        'tb_tank
        '
        Me.tb_tank.Location = New System.Drawing.Point(123, 190)
        Me.tb_tank.Name = "tb_tank"
        Me.tb_tank.Size = New System.Drawing.Size(97, 21)
        Me.tb_tank.TabIndex = 14
        Me.tb_tank.Text = "0"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(17, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Text = "Tank (max. vol.):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'num_odometer
        '
        Me.num_odometer.Location = New System.Drawing.Point(123, 162)
        Me.num_odometer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.num_odometer.Name = "num_odometer"
        Me.num_odometer.Size = New System.Drawing.Size(97, 22)
        Me.num_odometer.TabIndex = 11
        Me.num_odometer.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 20)
        Me.Label4.Text = "Current Odometer:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(74, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 20)
        Me.Label3.Text = "Year:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'num_year
        '
        Me.num_year.Location = New System.Drawing.Point(123, 134)
        Me.num_year.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.num_year.Name = "num_year"
        Me.num_year.Size = New System.Drawing.Size(97, 22)
        Me.num_year.TabIndex = 7
        Me.num_year.Value = New Decimal(New Integer() {2002, 0, 0, 0})
        '
        'tb_name
        '
        Me.tb_name.Location = New System.Drawing.Point(8, 107)
        Me.tb_name.Name = "tb_name"
        Me.tb_name.Size = New System.Drawing.Size(212, 21)
        Me.tb_name.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.Text = "Name:"
        '
        'rb_motorcycle
        '
        Me.rb_motorcycle.Location = New System.Drawing.Point(12, 58)
        Me.rb_motorcycle.Name = "rb_motorcycle"
        Me.rb_motorcycle.Size = New System.Drawing.Size(100, 20)
        Me.rb_motorcycle.TabIndex = 4
        Me.rb_motorcycle.TabStop = False
        Me.rb_motorcycle.Text = "Motorcycle"
        '
        'rb_truck
        '
        Me.rb_truck.Location = New System.Drawing.Point(12, 39)
        Me.rb_truck.Name = "rb_truck"
        Me.rb_truck.Size = New System.Drawing.Size(100, 20)
        Me.rb_truck.TabIndex = 3
        Me.rb_truck.TabStop = False
        Me.rb_truck.Text = "Truck"
        '
        'rb_car
        '
        Me.rb_car.Checked = True
        Me.rb_car.Location = New System.Drawing.Point(12, 20)
        Me.rb_car.Name = "rb_car"
        Me.rb_car.Size = New System.Drawing.Size(211, 20)
        Me.rb_car.TabIndex = 2
        Me.rb_car.Text = "Passenger Vehicle"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 20)
        Me.Label1.Text = "Vehicle Type___________________"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.DateTimePicker1)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.tb_coveragedetails)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.tb_policynumber)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.tb_agentphone)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.tb_agentname)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 242)
        Me.TabPage2.Text = "Insurance"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(107, 216)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(99, 22)
        Me.DateTimePicker1.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(7, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 20)
        Me.Label13.Text = "Expiration Date:"
        '
        'tb_coveragedetails
        '
        Me.tb_coveragedetails.Location = New System.Drawing.Point(7, 168)
        Me.tb_coveragedetails.Multiline = True
        Me.tb_coveragedetails.Name = "tb_coveragedetails"
        Me.tb_coveragedetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_coveragedetails.Size = New System.Drawing.Size(199, 42)
        Me.tb_coveragedetails.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(7, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(199, 20)
        Me.Label12.Text = "Coverage Details:"
        '
        'tb_policynumber
        '
        Me.tb_policynumber.Location = New System.Drawing.Point(7, 121)
        Me.tb_policynumber.Name = "tb_policynumber"
        Me.tb_policynumber.Size = New System.Drawing.Size(199, 21)
        Me.tb_policynumber.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 20)
        Me.Label11.Text = "Policy Number:"
        '
        'tb_agentphone
        '
        Me.tb_agentphone.Location = New System.Drawing.Point(7, 74)
        Me.tb_agentphone.Name = "tb_agentphone"
        Me.tb_agentphone.Size = New System.Drawing.Size(199, 21)
        Me.tb_agentphone.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(7, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(199, 20)
        Me.Label10.Text = "Agent Phone:"
        '
        'tb_agentname
        '
        Me.tb_agentname.Location = New System.Drawing.Point(7, 27)
        Me.tb_agentname.Name = "tb_agentname"
        Me.tb_agentname.Size = New System.Drawing.Size(199, 21)
        Me.tb_agentname.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(7, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(199, 20)
        Me.Label9.Text = "Agent Name:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.tb_address)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.tb_phone)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.tb_dealername)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(232, 242)
        Me.TabPage3.Text = "Dealer"
        '
        'tb_address
        '
        Me.tb_address.Location = New System.Drawing.Point(7, 121)
        Me.tb_address.Multiline = True
        Me.tb_address.Name = "tb_address"
        Me.tb_address.Size = New System.Drawing.Size(199, 64)
        Me.tb_address.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(7, 98)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(199, 20)
        Me.Label14.Text = "Address:"
        '
        'tb_phone
        '
        Me.tb_phone.Location = New System.Drawing.Point(7, 74)
        Me.tb_phone.Name = "tb_phone"
        Me.tb_phone.Size = New System.Drawing.Size(199, 21)
        Me.tb_phone.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(7, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(199, 20)
        Me.Label15.Text = "Phone:"
        '
        'tb_dealername
        '
        Me.tb_dealername.Location = New System.Drawing.Point(7, 27)
        Me.tb_dealername.Name = "tb_dealername"
        Me.tb_dealername.Size = New System.Drawing.Size(199, 21)
        Me.tb_dealername.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(7, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(199, 20)
        Me.Label16.Text = "Dealer Name:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tb_notes)
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(232, 242)
        Me.TabPage4.Text = "Notes"
        '
        'tb_notes
        '
        Me.tb_notes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_notes.Location = New System.Drawing.Point(0, 0)
        Me.tb_notes.Multiline = True
        Me.tb_notes.Name = "tb_notes"
        Me.tb_notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_notes.Size = New System.Drawing.Size(232, 242)
        Me.tb_notes.TabIndex = 0
        '
        'frm_NewVehicle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frm_NewVehicle"
        Me.Text = "Vehicle Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
