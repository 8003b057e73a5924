Namespace Mobile_Vehicle_Admin
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents TripsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VehiclePictureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CollapseToolPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView1 As QSS.Components.Windows.Forms.ExtendedListView
    Friend WithEvents ch_date As QSS.Components.Windows.Forms.ExtendedColumnHeader
    Friend WithEvents ch_description As QSS.Components.Windows.Forms.ExtendedColumnHeader
    Friend WithEvents ch_odometer As QSS.Components.Windows.Forms.ExtendedColumnHeader
    Friend WithEvents ch_amount As QSS.Components.Windows.Forms.ExtendedColumnHeader
    Friend WithEvents ch_id As QSS.Components.Windows.Forms.ExtendedColumnHeader
    Friend WithEvents AllDatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LastOneWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastTwoWeeksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthToDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearToDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CustomDatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Chart1 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageRemindersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MobileVehicleAdminHomepageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdateUpgradeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FuelEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepairOrMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TripToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherExpenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportDBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportDBToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DBInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateRangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllDatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.LastOneWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastTwoWeeksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthToDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearToDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomDatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntryTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllEntriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.FuelEntriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepairsAndMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TripsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.VehiclePictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseToolPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManageRemindersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.MobileVehicleAdminHomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrequentlyAskedQuestionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TechnicalSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdateUpgradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.type = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuelEntryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.RepairOrMaintenanceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TripToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherExpenseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReminderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New QSS.Components.Windows.Forms.ExtendedListView()
        Me.ch_date = New QSS.Components.Windows.Forms.ExtendedColumnHeader()
        Me.ch_description = New QSS.Components.Windows.Forms.ExtendedColumnHeader()
        Me.ch_odometer = New QSS.Components.Windows.Forms.ExtendedColumnHeader()
        Me.ch_amount = New QSS.Components.Windows.Forms.ExtendedColumnHeader()
        Me.ch_id = New QSS.Components.Windows.Forms.ExtendedColumnHeader()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Chart1 = New SoftwareFX.ChartFX.Lite.Chart()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1: vehicle types (passenger vehicle, truck, motorcycle)
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'ImageList2: entry types (trip, repair, other expense, fuel), collapse and show tool panel
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'ImageList3: default vehicle picture
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(128, 96)
        Me.ImageList3.Images.Add(New System.Drawing.Bitmap(128, 96))
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1200, 24)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportDBToolStripMenuItem, Me.ImportDBToolStripMenuItem1, Me.DBInfoToolStripMenuItem, Me.ToolStripSeparator20, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VehicToolStripMenuItem, Me.ToolStripSeparator3, Me.FuelEntryToolStripMenuItem, Me.RepairOrMaintenanceToolStripMenuItem, Me.TripToolStripMenuItem, Me.OtherExpenseToolStripMenuItem, Me.ToolStripSeparator4, Me.ReminderToolStripMenuItem})
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "&New"
        Me.VehicToolStripMenuItem.Name = "VehicToolStripMenuItem"
        Me.VehicToolStripMenuItem.Text = "Vehicle..."
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.FuelEntryToolStripMenuItem.Name = "FuelEntryToolStripMenuItem"
        Me.FuelEntryToolStripMenuItem.Text = "Fuel Entry..."
        Me.RepairOrMaintenanceToolStripMenuItem.Name = "RepairOrMaintenanceToolStripMenuItem"
        Me.RepairOrMaintenanceToolStripMenuItem.Text = "Repair or Maintenance..."
        Me.TripToolStripMenuItem.Name = "TripToolStripMenuItem"
        Me.TripToolStripMenuItem.Text = "Trip..."
        Me.OtherExpenseToolStripMenuItem.Name = "OtherExpenseToolStripMenuItem"
        Me.OtherExpenseToolStripMenuItem.Text = "Other Expense..."
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ReminderToolStripMenuItem.Name = "ReminderToolStripMenuItem"
        Me.ReminderToolStripMenuItem.Text = "Reminder..."
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ImportDBToolStripMenuItem.Name = "ImportDBToolStripMenuItem"
        Me.ImportDBToolStripMenuItem.Text = "Open DB..."
        Me.ImportDBToolStripMenuItem1.Name = "ImportDBToolStripMenuItem1"
        Me.ImportDBToolStripMenuItem1.Text = "Import DB..."
        Me.DBInfoToolStripMenuItem.Name = "DBInfoToolStripMenuItem"
        Me.DBInfoToolStripMenuItem.Text = "DB Info..."
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Print..."
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Print Preview..."
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Export..."
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateRangeToolStripMenuItem, Me.EntryTypeToolStripMenuItem, Me.ToolStripSeparator9, Me.VehiclePictureToolStripMenuItem, Me.ToolStripSeparator11, Me.CollapseToolPanelToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        Me.DateRangeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllDatesToolStripMenuItem, Me.ToolStripSeparator12, Me.LastOneWeekToolStripMenuItem, Me.LastTwoWeeksToolStripMenuItem, Me.MonthToDateToolStripMenuItem, Me.YearToDateToolStripMenuItem, Me.ToolStripSeparator13, Me.CustomDatesToolStripMenuItem})
        Me.DateRangeToolStripMenuItem.Name = "DateRangeToolStripMenuItem"
        Me.DateRangeToolStripMenuItem.Text = "Date Range"
        Me.AllDatesToolStripMenuItem.Checked = True
        Me.AllDatesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllDatesToolStripMenuItem.Name = "AllDatesToolStripMenuItem"
        Me.AllDatesToolStripMenuItem.Text = "All Dates"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.LastOneWeekToolStripMenuItem.Name = "LastOneWeekToolStripMenuItem"
        Me.LastOneWeekToolStripMenuItem.Text = "Last One Week"
        Me.LastTwoWeeksToolStripMenuItem.Name = "LastTwoWeeksToolStripMenuItem"
        Me.LastTwoWeeksToolStripMenuItem.Text = "Last Two Weeks"
        Me.MonthToDateToolStripMenuItem.Name = "MonthToDateToolStripMenuItem"
        Me.MonthToDateToolStripMenuItem.Text = "Month To Date"
        Me.YearToDateToolStripMenuItem.Name = "YearToDateToolStripMenuItem"
        Me.YearToDateToolStripMenuItem.Text = "Year To Date"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.CustomDatesToolStripMenuItem.Name = "CustomDatesToolStripMenuItem"
        Me.CustomDatesToolStripMenuItem.Text = "Custom Dates..."
        Me.EntryTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllEntriesToolStripMenuItem, Me.ToolStripSeparator10, Me.FuelEntriesToolStripMenuItem, Me.RepairsAndMaintenanceToolStripMenuItem, Me.TripsToolStripMenuItem, Me.OtherExpensesToolStripMenuItem})
        Me.EntryTypeToolStripMenuItem.Name = "EntryTypeToolStripMenuItem"
        Me.EntryTypeToolStripMenuItem.Text = "Entry Type"
        Me.AllEntriesToolStripMenuItem.Checked = True
        Me.AllEntriesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllEntriesToolStripMenuItem.Name = "AllEntriesToolStripMenuItem"
        Me.AllEntriesToolStripMenuItem.Text = "All Entries"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.FuelEntriesToolStripMenuItem.Name = "FuelEntriesToolStripMenuItem"
        Me.FuelEntriesToolStripMenuItem.Text = "Fuel Entries"
        Me.RepairsAndMaintenanceToolStripMenuItem.Name = "RepairsAndMaintenanceToolStripMenuItem"
        Me.RepairsAndMaintenanceToolStripMenuItem.Text = "Repairs and Maintenance"
        Me.TripsToolStripMenuItem.Name = "TripsToolStripMenuItem"
        Me.TripsToolStripMenuItem.Text = "Trips"
        Me.OtherExpensesToolStripMenuItem.Name = "OtherExpensesToolStripMenuItem"
        Me.OtherExpensesToolStripMenuItem.Text = "Other Expenses"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.VehiclePictureToolStripMenuItem.Name = "VehiclePictureToolStripMenuItem"
        Me.VehiclePictureToolStripMenuItem.Text = "Vehicle Picture..."
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.CollapseToolPanelToolStripMenuItem.Image = Me.ImageList2.Images(4)
        Me.CollapseToolPanelToolStripMenuItem.Name = "CollapseToolPanelToolStripMenuItem"
        Me.CollapseToolPanelToolStripMenuItem.Text = "Collapse Tool Panel"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ToolStripSeparator14, Me.ManageRemindersToolStripMenuItem, Me.StatisticsToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Text = "E&xtras"
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "Options..."
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ManageRemindersToolStripMenuItem.Name = "ManageRemindersToolStripMenuItem"
        Me.ManageRemindersToolStripMenuItem.Text = "Manage Reminders..."
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Text = "Statistics..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator26, Me.MobileVehicleAdminHomepageToolStripMenuItem, Me.FrequentlyAskedQuestionsToolStripMenuItem, Me.TechnicalSupportToolStripMenuItem, Me.CheckForUpdateUpgradeToolStripMenuItem, Me.ToolStripSeparator19, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Getting Started"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "User Manual"
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.MobileVehicleAdminHomepageToolStripMenuItem.Name = "MobileVehicleAdminHomepageToolStripMenuItem"
        Me.MobileVehicleAdminHomepageToolStripMenuItem.Text = "Mobile Vehicle Admin Homepage"
        Me.FrequentlyAskedQuestionsToolStripMenuItem.Name = "FrequentlyAskedQuestionsToolStripMenuItem"
        Me.FrequentlyAskedQuestionsToolStripMenuItem.Text = "Frequently Asked Questions"
        Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
        Me.TechnicalSupportToolStripMenuItem.Text = "Technical Support"
        Me.CheckForUpdateUpgradeToolStripMenuItem.Name = "CheckForUpdateUpgradeToolStripMenuItem"
        Me.CheckForUpdateUpgradeToolStripMenuItem.Text = "Check for Update / Upgrade"
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripComboBox1, Me.type, Me.ToolStripSeparator5, Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripLabel2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator7, Me.ToolStripButton8, Me.ToolStripSeparator15, Me.ToolStripButton9, Me.ToolStripSeparator16, Me.ToolStripButton10})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1200, 25)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Active Vehicle:"
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(160, 25)
        Me.type.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.type.Image = Me.ImageList1.Images(0)
        Me.type.Name = "type"
        Me.type.Text = "Vehicle Type"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "New Vehicle"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Edit Vehicle"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Delete Vehicle"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "New:"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Fuel"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Repair"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Trip"
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Other Expense"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Reminder"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Export"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "RapidSync"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1200, 22)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Active Vehicle:"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "0 Entries"
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = "Entry Type: All Entries"
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Spring = True
        Me.ToolStripStatusLabel5.Text = "Date Range: All Dates"
        Me.ToolStripStatusLabel4.Image = Me.ImageList2.Images(4)
        Me.ToolStripStatusLabel4.IsLink = True
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Text = "Collapse Tool Panel"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem1, Me.ToolStripSeparator21, Me.EditToolStripMenuItem, Me.ToolStripSeparator8, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.NewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuelEntryToolStripMenuItem1, Me.ToolStripSeparator24, Me.RepairOrMaintenanceToolStripMenuItem1, Me.TripToolStripMenuItem1, Me.OtherExpenseToolStripMenuItem1, Me.ToolStripSeparator25, Me.ReminderToolStripMenuItem1})
        Me.NewToolStripMenuItem1.Name = "NewToolStripMenuItem1"
        Me.NewToolStripMenuItem1.Text = "New"
        Me.FuelEntryToolStripMenuItem1.Name = "FuelEntryToolStripMenuItem1"
        Me.FuelEntryToolStripMenuItem1.Text = "Fuel Entry..."
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.RepairOrMaintenanceToolStripMenuItem1.Name = "RepairOrMaintenanceToolStripMenuItem1"
        Me.RepairOrMaintenanceToolStripMenuItem1.Text = "Repair or Maintenance..."
        Me.TripToolStripMenuItem1.Name = "TripToolStripMenuItem1"
        Me.TripToolStripMenuItem1.Text = "Trip..."
        Me.OtherExpenseToolStripMenuItem1.Name = "OtherExpenseToolStripMenuItem1"
        Me.OtherExpenseToolStripMenuItem1.Text = "Other Expense..."
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ReminderToolStripMenuItem1.Name = "ReminderToolStripMenuItem1"
        Me.ReminderToolStripMenuItem1.Text = "Reminder..."
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "Edit..."
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Text = "Delete..."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1200, 629)
        Me.SplitContainer1.SplitterDistance = 980
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ch_date, Me.ch_description, Me.ch_odometer, Me.ch_amount, Me.ch_id})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList2
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ch_date.Text = "Date"
        Me.ch_date.Width = 80
        Me.ch_description.Text = "Description"
        Me.ch_description.Width = 300
        Me.ch_odometer.Text = "Odometer"
        Me.ch_odometer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch_odometer.Width = 80
        Me.ch_amount.Text = "Amount"
        Me.ch_amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ch_amount.Width = 80
        Me.ch_id.Text = "ID"
        Me.ch_id.Width = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListView2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(216, 629)
        Me.SplitContainer2.SplitterDistance = 280
        '
        'TableLayoutPanel2: vehicle picture above the fuel price chart
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Chart1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart1.Name = "Chart1"
        '
        'ListView2: quick statistics
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView2.Name = "ListView2"
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Width = 105
        Me.ColumnHeader2.Width = 105
        '
        'TableLayoutPanel1: notes indicator of the selected entry
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(216, 24)
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Selected entry:"
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Notes"
        Me.Label1.Visible = False
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mobile Vehicle Admin"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
