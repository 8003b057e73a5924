Namespace Mobile_Vehicle_Admin_PPC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_NewRepair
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_NewRepair))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_amount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tb_vendor = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.bt_browse = New System.Windows.Forms.Button()
        Me.cb_description = New System.Windows.Forms.ComboBox()
        Me.num_odometer = New System.Windows.Forms.NumericUpDown()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tb_notes = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.tb_amount)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.tb_vendor)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.bt_browse)
        Me.TabPage1.Controls.Add(Me.cb_description)
        Me.TabPage1.Controls.Add(Me.num_odometer)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "Details"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(170, 202)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(56, 29)
        Me.Button6.TabIndex = 35
        Me.Button6.Text = "CALC"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 29)
        Me.Label4.Text = "Amount paid:"
        '
        'tb_amount
        '
        Me.tb_amount.Location = New System.Drawing.Point(92, 210)
        Me.tb_amount.Name = "tb_amount"
        Me.tb_amount.Size = New System.Drawing.Size(73, 21)
        Me.tb_amount.TabIndex = 34
        Me.tb_amount.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 13)
        Me.Label3.Text = "Location/Vendor:"
        '
        'tb_vendor
        '
        Me.tb_vendor.Location = New System.Drawing.Point(17, 175)
        Me.tb_vendor.Name = "tb_vendor"
        Me.tb_vendor.Size = New System.Drawing.Size(209, 21)
        Me.tb_vendor.TabIndex = 33
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(177, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'bt_browse
        '
        Me.bt_browse.Location = New System.Drawing.Point(179, 134)
        Me.bt_browse.Name = "bt_browse"
        Me.bt_browse.Size = New System.Drawing.Size(47, 21)
        Me.bt_browse.TabIndex = 32
        Me.bt_browse.Text = ". . ."
        '
        'cb_description
        '
        Me.cb_description.Location = New System.Drawing.Point(17, 134)
        Me.cb_description.Name = "cb_description"
        Me.cb_description.Size = New System.Drawing.Size(156, 22)
        Me.cb_description.TabIndex = 31
        '
        'num_odometer
        '
        Me.num_odometer.Location = New System.Drawing.Point(92, 37)
        Me.num_odometer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.num_odometer.Name = "num_odometer"
        Me.num_odometer.Size = New System.Drawing.Size(73, 22)
        Me.num_odometer.TabIndex = 30
        Me.num_odometer.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(56, 7)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(109, 22)
        Me.DateTimePicker1.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.Text = "Description:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(14, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 24)
        Me.Label2.Text = "Odometer:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.Text = "Date:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tb_notes)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 242)
        Me.TabPage2.Text = "Notes"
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
        'frm_NewRepair
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frm_NewRepair"
        Me.Text = "Entry Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tb_amount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tb_vendor As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents bt_browse As System.Windows.Forms.Button
    Friend WithEvents cb_description As System.Windows.Forms.ComboBox
    Friend WithEvents num_odometer As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_notes As System.Windows.Forms.TextBox
End Class
End Namespace
