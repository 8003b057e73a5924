' Handles the main form's entry and vehicle actions against the SQLite database: listing due
' reminders, opening modal forms to add or edit trips, repairs, expenses and fuel, deleting
' entries or a whole vehicle, and recomputing a vehicle's current odometer. Each method creates
' its own SQLiteConnection from Config.filepath and CNpwInformation and opens it only around one
' query or transaction at a time. State is passed through the Config module: active_Vehicle is the
' vehicle most queries filter on, and activeEditID, active_EntryType and editvehicle are set
' before a dialog is shown. Entry kinds use matching codes: trip "1", repair "2", expense "3" and
' fuel "4" for tbl_Keyword types and active_EntryType, with list-view image indexes 0 to 3 in the
' same order. createList empties the reminder list, checkReminderDate only appends to it, and
' reminderDialog then walks what was added.
Imports Mobile_Vehicle_Admin.Config
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the reminder list to a single ID column with no rows. Call it before
    ''' checkReminderDate, which only appends IDs and would otherwise add them after rows left from
    ''' an earlier run.
    ''' </summary>
    Public Sub createList()
        list.Columns.Clear()
        list.Items.Clear()
        list.Columns.Add("ID")
    End Sub
    ''' <summary>
    ''' Finds the active vehicle's due reminders in three passes over one connection object, which
    ''' is closed and reopened between them. It first reads the vehicle's stored odometer, then
    ''' lists reminders whose date has arrived, then lists the remaining reminders whose odometer
    ''' mark has been reached. Each matching reminder ID is appended to the list.
    ''' </summary>
    Public Sub checkReminderDate()
        Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
        Dim SQLQuery As String = ""
        Dim SQLCmd As SQLiteCommand
        Dim SQLReader As SQLiteDataReader
        Dim current_odometer As String = ""
        ' Cleared first and then used as scratch for each ID read. After the method it holds the
        ' last reminder ID added, or stays empty if none matched.
        Config.activeEditID = ""
        SQLQuery = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@vehicle"
        SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
        SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        SQLConn.Open()
        SQLReader = SQLCmd.ExecuteReader()
        ' If several vehicle rows share the name, the last row read wins. A NULL reading leaves
        ' current_odometer empty, which turns off the odometer pass below.
        While SQLReader.Read()
            If SQLReader(0) IsNot DBNull.Value Then
                current_odometer = SQLReader(0)
            End If
        End While
        SQLReader.Close()
        SQLConn.Close()
        ' Abfrage für die Datumüberschreitung
        SQLQuery = "SELECT ID FROM tbl_Reminders WHERE Vehicle_Name=@vehicle AND Date<='" & Now.ToString("yyyy-MM-dd") & "'"
        ' Dates are compared as text. Zero-padded year-month-day strings sort in calendar order,
        ' so "<=" selects reminders due today or earlier.
        SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
        SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        SQLConn.Open()


        SQLReader = SQLCmd.ExecuteReader()
        While SQLReader.Read()
            If SQLReader(0) IsNot DBNull.Value Then
                ' The reader value is converted to a String here, so IDs are compared and listed
                ' as text.
                Config.activeEditID = SQLReader(0)
                If Config.activeEditID <> "" Then
                    list.Items.Add(Config.activeEditID)
                End If

            End If
        End While
        SQLReader.Close()
        SQLConn.Close()
        ' Abfrage für die KM-Überschreitung

        ' Reminders already due by date were listed above and are left out here, so each is
        ' shown once.
        SQLQuery = "SELECT * FROM tbl_Reminders WHERE Vehicle_Name=@vehicle AND (Date IS NULL OR Date>@today)"
        ' A TextBox used only as a holder for the reminder's odometer text. It is never shown.
        Dim reminderodometer As New TextBox
        SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
        SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        SQLCmd.Parameters.AddWithValue("@today", Now.ToString("yyyy-MM-dd"))
        SQLConn.Open()
        SQLReader = SQLCmd.ExecuteReader()
        While SQLReader.Read()
            ' Column 3 of tbl_Reminders is the reminder's odometer mark. A NULL there makes
            ' Convert.ToInt32 throw, so rows reaching this pass need a value in that column.
            reminderodometer.Text = Convert.ToInt32(SQLReader(3))
            ' This compares an Integer with a String, so VB converts current_odometer to a number.
            ' For example, a reminder at 15000 with a current reading of 15200 counts as due. With
            ' no reading stored, no reminder is due by odometer.
            If current_odometer <> "" AndAlso Convert.ToInt32(reminderodometer.Text) <= current_odometer Then
                ' Column 0 is the reminder ID, the same value the date pass selects.
                If SQLReader(0) IsNot DBNull.Value Then
                    Config.activeEditID = SQLReader(0)
                    If Config.activeEditID <> "" Then
                        list.Items.Add(Config.activeEditID)
                    End If
                End If
            End If
        End While
        SQLReader.Close()
        SQLConn.Close()
    End Sub
    ''' <summary>
    ''' Opens one modal frm_ReminderDialog per listed reminder, in list order. Each dialog blocks
    ''' until it is closed. The reminder's ID is written to Config.activeEditID just before its
    ''' dialog opens, and that is the only value this code hands over. With an empty list the loop
    ''' runs zero times.
    ''' </summary>
    Public Sub reminderDialog()
        Dim reminder As Integer = 0
        Dim dialog As frm_ReminderDialog
        For reminder = 0 To list.Items.Count - 1
            dialog = New frm_ReminderDialog
            Config.activeEditID = list.Items(reminder).Text
            dialog.ShowDialog()
        Next

    End Sub
    ''' <summary>
    ''' Opens the selected vehicle for editing. frm_ManagedNG is shown modally first. Then the whole
    ''' vehicles table is scanned, and the frm_NewVehicle fields are filled from the row whose name
    ''' matches the toolbar combo selection. The form is then shown with Config.editvehicle set.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Else
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            Dim frm_new As New frm_NewVehicle
            Dim SQLQuery As String = "" ' Will hold the query
            Dim SQLCmd As SQLiteCommand ' SQLLite Command
            Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
            Dim frm_Managed As New frm_ManagedNG
            frm_Managed.ShowDialog()
            ' Recorded after frm_ManagedNG closes, so it holds whatever vehicle is active at that
            ' point.
            Config.lastActive_Vehicle = Config.active_Vehicle
            ' Query the vehicles table
            SQLQuery = "SELECT * FROM tbl_Vehicles"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            While SQLReader.Read()
                ' Column 1 is the vehicle name, compared with the combo box's selected item. Every
                ' row is read, so with duplicate names the last match fills the form.
                If SQLReader(1).ToString = ToolStripComboBox1.Items(ToolStripComboBox1.SelectedIndex) Then
                    ' Column 0 holds the vehicle kind. Any other text leaves all three radio
                    ' buttons as the form set them.
                    If SQLReader(0).ToString = "Passenger Vehicle" Then
                        frm_new.rb_car.Checked = True
                    ElseIf SQLReader(0).ToString = "Truck" Then
                        frm_new.rb_truck.Checked = True
                    ElseIf SQLReader(0).ToString = "Motorcycle" Then
                        frm_new.rb_motorcycle.Checked = True
                    End If
                    frm_new.tb_name.Text = SQLReader(1).ToString()
                    ' NumericUpDown.Value throws ArgumentOutOfRangeException for a year or
                    ' odometer outside the control's Minimum and Maximum. Empty text makes
                    ' Convert.ToInt32 throw FormatException.
                    frm_new.num_year.Value = Convert.ToInt32(SQLReader(2).ToString)
                    frm_new.num_odometer.Value = Convert.ToInt32(SQLReader(3).ToString)
                    frm_new.tb_tank.Text = SQLReader(4).ToString
                    frm_new.tb_licenseplate.Text = SQLReader(5).ToString
                    frm_new.tb_ID.Text = SQLReader(6).ToString
                    frm_new.tb_picture.Text = SQLReader(7).ToString
                    frm_new.tb_agentname.Text = SQLReader(8).ToString
                    frm_new.tb_agentphone.Text = SQLReader(9).ToString
                    frm_new.tb_policynumber.Text = SQLReader(10).ToString
                    frm_new.tb_coveragedetails.Text = SQLReader(11).ToString
                    ' Assigning text to a Date property relies on late binding: VB parses the
                    ' stored string as a date using the current culture.
                    frm_new.DateTimePicker1.Value = SQLReader(12).ToString
                    frm_new.tb_dealername.Text = SQLReader(13).ToString
                    frm_new.tb_phone.Text = SQLReader(14).ToString
                    frm_new.tb_address.Text = SQLReader(15).ToString
                    frm_new.tb_notes.Text = SQLReader(16).ToString
                End If

            End While
            SQLReader.Close()
            SQLConn.Close()
            ' Set just before the dialog opens. EditEntry sets the same flag for entry forms.
            Config.editvehicle = True
            frm_new.ShowDialog()


        End If
    End Sub

    ''' <summary>
    ''' Opens a blank fuel form for the active vehicle. It first shows frm_ManagedNG, then records
    ''' lastActive_Vehicle, and sets active_EntryType to "4", the code EditEntry uses for fuel
    ''' keywords and image index 3.
    ''' </summary>
    Private Sub FuelEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelEntryToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Else
            Dim frm_Managed As New frm_ManagedNG
            frm_Managed.ShowDialog()
            Dim frm_fuel As New frm_NewFuel
            Config.lastActive_Vehicle = Config.active_Vehicle
            Config.active_EntryType = "4"
            frm_fuel.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Forwards the click with the same sender and arguments.
        Call VehicToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            ' FuelEntryToolStripMenuItem_Click repeats the same empty-combo check, so the message
            ' can only come from here.
            Call FuelEntryToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize
        ' Sizes the description column from the form's width, not the list's. For example, a form
        ' width of 1017 gives 1017 / 100 * 60 = 610.2, which is stored as 610.
        ch_description.Width = Me.Width / 100 * 60
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Call RepairOrMaintenanceToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the fuel entry, with frm_NewRepair and type code "2".
    ''' </summary>
    Private Sub RepairOrMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairOrMaintenanceToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim frm_Managed As New frm_ManagedNG
            frm_Managed.ShowDialog()
            Dim frm_repair As New frm_NewRepair
            Config.lastActive_Vehicle = Config.active_Vehicle
            Config.active_EntryType = "2"
            frm_repair.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the fuel entry, with frm_NewTrip and type code "1".
    ''' </summary>
    Private Sub TripToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TripToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim frm_Managed As New frm_ManagedNG
            frm_Managed.ShowDialog()
            Dim frm_trip As New frm_NewTrip
            Config.lastActive_Vehicle = Config.active_Vehicle
            Config.active_EntryType = "1"
            frm_trip.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Call TripToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the fuel entry, with frm_NewExpense and type code "3".
    ''' </summary>
    Private Sub OtherExpenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherExpenseToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim frm_Managed As New frm_ManagedNG
            frm_Managed.ShowDialog()
            Dim frm_expense As New frm_NewExpense
            Config.lastActive_Vehicle = Config.active_Vehicle
            Config.active_EntryType = "3"
            frm_expense.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Call OtherExpenseToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Loads the first selected list row into the form for its entry kind and opens it modally for
    ''' editing. At least one item must be selected, or SelectedIndices.Item(0) throws; both callers
    ''' check this first. The row's ImageIndex chooses the kind: 3 fuel, 2 expense, 1 repair, 0
    ''' trip. Any other index opens nothing. Each branch fills the form's keyword combo from
    ''' tbl_Keyword and scans tbl_Entry for the row whose ID matches. It then sets activeEditID,
    ''' active_EntryType and editvehicle before showing the form.
    ''' </summary>
    Public Sub EditEntry()
        Config.lastActive_Vehicle = Config.active_Vehicle
        Dim selecteditem As Integer
        selecteditem = ListView1.SelectedIndices.Item(0)
        If ListView1.Items(selecteditem).ImageIndex = 3 Then
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            Dim frm_fuel As New frm_NewFuel
            Dim SQLQuery As String = "" ' Will hold the query
            Dim SQLCmd As SQLiteCommand ' SQLLite Command
            Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
            ' Type '4' keywords are the fuel vendors. Column 1 holds the keyword text.
            SQLQuery = "SELECT * FROM tbl_Keyword WHERE Type='4'"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            ' Cleared before filling, so FindStringExact below searches only the current keywords.
            frm_fuel.cb_vendor.Items.Clear()
            While SQLReader.Read()
                frm_fuel.cb_vendor.Items.Add(SQLReader(1).ToString())
            End While
            SQLReader.Close()
            SQLConn.Close()
            ' tbl_Entry columns as used here: 0 ID, 1 description, 2 notes, 3 date, 4 odometer, 7
            ' vendor, 8 total or amount, 9 quantity, 10 unit cost.
            SQLQuery = "SELECT * FROM tbl_Entry"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            ' Finally closes the reader and connection even when a conversion throws. The
            ' exception still propagates, and the form is then never shown.
            Try
                While SQLReader.Read()
                    ' SubItems(4) of a list row holds the entry's ID. DeleteEntries relies on the
                    ' same column.
                    If SQLReader(0).ToString = ListView1.Items(selecteditem).SubItems(4).Text Then
                        Config.activeEditID = SQLReader(0)

                        frm_fuel.tb_notes.Text = SQLReader(2)
                        frm_fuel.DateTimePicker1.Value = SQLReader(3)
                        ' Throws if the stored odometer falls outside the control's range, which
                        ' the Finally block above still cleans up after.
                        frm_fuel.num_odometer.Value = Convert.ToInt32(SQLReader(4))
                        ' FindStringExact returns -1 when the stored vendor is not in the keyword
                        ' list, which leaves no vendor selected.
                        frm_fuel.cb_vendor.SelectedIndex = frm_fuel.cb_vendor.FindStringExact(SQLReader(7))
                        frm_fuel.tb_totalcost.Text = SQLReader(8)
                        frm_fuel.tb_num.Text = SQLReader(9)
                        frm_fuel.tb_cost.Text = SQLReader(10)
                    End If

                End While
            Finally
                SQLReader.Close()
                SQLConn.Close()
            End Try
            ' Set only after the reader is closed, just before the modal form opens.
            Config.active_EntryType = "4"
            Config.editvehicle = True
            frm_fuel.ShowDialog()

        ElseIf ListView1.Items(selecteditem).ImageIndex = 2 Then
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            Dim frm_expense As New frm_NewExpense
            Dim SQLQuery As String = "" ' Will hold the query
            Dim SQLCmd As SQLiteCommand ' SQLLite Command
            Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
            ' Type '3' keywords fill the expense description combo.
            SQLQuery = "SELECT * FROM tbl_Keyword WHERE Type='3'"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            frm_expense.cb_description.Items.Clear()
            While SQLReader.Read()
                frm_expense.cb_description.Items.Add(SQLReader(1).ToString())
            End While
            SQLReader.Close()
            SQLConn.Close()
            SQLQuery = "SELECT * FROM tbl_Entry"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            Try
                While SQLReader.Read()
                    If SQLReader(0).ToString = ListView1.Items(selecteditem).SubItems(4).Text Then
                        Config.activeEditID = SQLReader(0)
                        ' A description missing from the keyword list gives -1, which leaves no
                        ' description selected.
                        frm_expense.cb_description.SelectedIndex = frm_expense.cb_description.FindStringExact(SQLReader(1))
                        frm_expense.tb_notes.Text = SQLReader(2)
                        frm_expense.DateTimePicker1.Value = SQLReader(3)
                        frm_expense.num_odometer.Value = Convert.ToInt32(SQLReader(4))
                        ' Expenses keep the vendor as free text, not as a keyword selection.
                        frm_expense.tb_vendor.Text = SQLReader(7)
                        frm_expense.tb_amount.Text = SQLReader(8)
                    End If
                End While
            Finally
                SQLReader.Close()
                SQLConn.Close()
            End Try
            Config.active_EntryType = "3"
            Config.editvehicle = True
            frm_expense.ShowDialog()
        ElseIf ListView1.Items(selecteditem).ImageIndex = 1 Then
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            Dim frm_repair As New frm_NewRepair
            Dim SQLQuery As String = "" ' Will hold the query
            Dim SQLCmd As SQLiteCommand ' SQLLite Command
            Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
            ' Type '2' keywords fill the repair description combo.
            SQLQuery = "SELECT * FROM tbl_Keyword WHERE Type='2'"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            frm_repair.cb_description.Items.Clear()
            While SQLReader.Read()
                frm_repair.cb_description.Items.Add(SQLReader(1).ToString())
            End While
            SQLReader.Close()
            SQLConn.Close()
            SQLQuery = "SELECT * FROM tbl_Entry"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            Try
                While SQLReader.Read()
                    If SQLReader(0).ToString = ListView1.Items(selecteditem).SubItems(4).Text Then
                        Config.activeEditID = SQLReader(0)
                        ' As for expenses, an unlisted description leaves the combo with no
                        ' selection.
                        frm_repair.cb_description.SelectedIndex = frm_repair.cb_description.FindStringExact(SQLReader(1))
                        frm_repair.tb_notes.Text = SQLReader(2)
                        frm_repair.DateTimePicker1.Value = SQLReader(3)
                        frm_repair.num_odometer.Value = Convert.ToInt32(SQLReader(4))
                        frm_repair.tb_vendor.Text = SQLReader(7)
                        frm_repair.tb_amount.Text = SQLReader(8)
                    End If
                End While
            Finally
                SQLReader.Close()
                SQLConn.Close()
            End Try
            Config.active_EntryType = "2"
            Config.editvehicle = True
            frm_repair.ShowDialog()
        ElseIf ListView1.Items(selecteditem).ImageIndex = 0 Then
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            Dim frm_trip As New frm_NewTrip
            Dim SQLQuery As String = "" ' Will hold the query
            Dim SQLCmd As SQLiteCommand ' SQLLite Command
            Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
            ' Type '1' keywords fill the trip vendor combo. The trip description itself is free
            ' text.
            SQLQuery = "SELECT * FROM tbl_Keyword WHERE Type='1'"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            frm_trip.cb_vendor.Items.Clear()
            While SQLReader.Read()
                frm_trip.cb_vendor.Items.Add(SQLReader(1).ToString())
            End While
            SQLReader.Close()
            SQLConn.Close()
            SQLQuery = "SELECT * FROM tbl_Entry"
            SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
            SQLConn.Open()
            SQLReader = SQLCmd.ExecuteReader()
            Try
                While SQLReader.Read()

                    If SQLReader(0).ToString = ListView1.Items(selecteditem).SubItems(4).Text Then
                        Config.activeEditID = SQLReader(0)
                        frm_trip.tb_notes.Text = SQLReader(2)
                        frm_trip.DateTimePicker1.Value = SQLReader(3)
                        ' Trips show column 1 in a text box, while repairs and expenses match it
                        ' against their keyword combo.
                        frm_trip.tb_description.Text = SQLReader(1)
                        frm_trip.num_odometer.Value = Convert.ToInt32(SQLReader(4))
                        frm_trip.cb_vendor.SelectedIndex = frm_trip.cb_vendor.FindStringExact(SQLReader(7))
                        frm_trip.tb_totalcost.Text = SQLReader(8)
                        frm_trip.tb_num.Text = SQLReader(9)
                        frm_trip.tb_cost.Text = SQLReader(10)
                        frm_trip.NumericUpDown1.Value = SQLReader(10)
                        frm_trip.num_odometerEnd.Value = Convert.ToInt32(SQLReader(4))
                    End If
                End While
            Finally
                SQLReader.Close()
                SQLConn.Close()
            End Try
            Config.active_EntryType = "1"
            Config.editvehicle = True
            frm_trip.ShowDialog()
        End If


    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick

        ' Checks for an empty list, then for no selection, so EditEntry always has a selected
        ' index to read.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be edited.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim s As ListView.SelectedIndexCollection = ListView1.SelectedIndices
            If s.Count = 0 Then
                MessageBox.Show("Please select an item to edit.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                Call EditEntry()
            End If
        End If




    End Sub

    ''' <summary>
    ''' Menu counterpart of the double-click edit, with the same two guards.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be edited.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim s As ListView.SelectedIndexCollection = ListView1.SelectedIndices
            If s.Count = 0 Then
                MessageBox.Show("Please select an item to edit.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                Call EditEntry()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes every selected entry by its ID in SubItems(4). Each
    ''' deletion opens the connection and runs in its own transaction, so a failure partway leaves
    ''' earlier deletions committed. Afterwards the vehicle's current odometer is recomputed from
    ''' the remaining entries and written, and opendatabase is called.
    ''' </summary>
    Public Sub DeleteEntries()

        Dim answer As New DialogResult
        answer = DialogResult.None
        answer = MessageBox.Show("Do you really want to delete the selected item(s)?", "Delete Item(s)", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If answer = DialogResult.Yes Then

            Config.lastActive_Vehicle = Config.active_Vehicle
            Dim s As ListView.SelectedIndexCollection = ListView1.SelectedIndices
            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
            For Each i As Integer In s
                SQLConn.Open()
                ' A transaction per row keeps one open connection at a time. The same connection
                ' object is opened and closed on each pass.
                Using SQLTrans = SQLConn.BeginTransaction
                    Using SQLCmd = SQLConn.CreateCommand
                        SQLCmd.CommandText = "DELETE FROM tbl_Entry WHERE ID=@id"
                        SQLCmd.Parameters.AddWithValue("@id", ListView1.Items(i).SubItems(4).Text)
                        SQLCmd.ExecuteNonQuery()
                    End Using
                    SQLTrans.Commit()
                End Using
                SQLConn.Close()
            Next i

            ' Run after all deletions, so the new maximum ignores the deleted entries.
            UpdateOdometer()
            ExecuteOdometer()
            opendatabase()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the active vehicle's current odometer as the highest odometer among its entries,
    ''' stores it in od, and writes it through ExecuteOdometer. For readings 12000, 15400 and 13900,
    ''' the running maximum goes 12000, 15400, 15400, so od becomes "15400". With no entries, od
    ''' stays "0".
    ''' </summary>
    Public Sub UpdateOdometer()
        Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
        Dim SQLCmd As SQLiteCommand ' SQLLite Command
        Dim SQLReader As SQLiteDataReader ' SQLLite DataReader
        Dim SQLQuery As String
        SQLQuery = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
        SQLCmd = New SQLiteCommand(SQLQuery, SQLConn)
        SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        SQLConn.Open()
        SQLReader = SQLCmd.ExecuteReader()
        ' Two TextBoxes used as text holders. odtext1 is the current row and odtext2 is the
        ' running maximum, seeded with "0".
        Dim odtext1 As New TextBox, odtext2 As New TextBox
        odtext1.Text = "0"
        odtext2.Text = "0"
        While SQLReader.Read()
            odtext1.Text = SQLReader(0).ToString()
            ' Both sides are converted to Int32, so values compare numerically rather than as
            ' text.
            If Convert.ToInt32(odtext1.Text) > Convert.ToInt32(odtext2.Text) Then
                odtext2.Text = SQLReader(0).ToString()
            End If
        End While
        od = odtext2.Text
        SQLReader.Close()
        SQLConn.Close()
        ExecuteOdometer()
    End Sub
    ''' <summary>
    ''' Writes od to Current_Odometer of the vehicle named by Config.active_Vehicle, in a single
    ''' transaction. od must already be set, as UpdateOdometer does. checkReminderDate reads this
    ''' column for its odometer check.
    ''' </summary>
    Public Sub ExecuteOdometer()
        Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)
        SQLConn.Open()
        Using SQLTrans = SQLConn.BeginTransaction
            Using SQLCmd = SQLConn.CreateCommand
                SQLCmd.CommandText = "UPDATE tbl_Vehicles SET " & "Current_Odometer=@odometer WHERE Name=@vehicle"
                SQLCmd.Parameters.AddWithValue("@odometer", od)
                SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLCmd.ExecuteNonQuery()
            End Using
            SQLTrans.Commit()
        End Using
        SQLConn.Close()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Same two guards as editing, so DeleteEntries runs only with a non-empty selection.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be deleted.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim s As ListView.SelectedIndexCollection = ListView1.SelectedIndices
            If s.Count = 0 Then
                MessageBox.Show("Please select an item to delete.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                Call DeleteEntries()
            End If
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Deletion needs at least one vehicle in the combo. DeleteVehicle then acts on
        ' Config.active_Vehicle.
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Else
            DeleteVehicle()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, deletes all of the active vehicle's entries and then its vehicle row,
    ''' both matched by name. Both deletes run inside one transaction, so they commit together.
    ''' opendatabase is then called.
    ''' </summary>
    Public Sub DeleteVehicle()
        Dim answer As New DialogResult
        answer = DialogResult.None
        answer = MessageBox.Show("Do you really want to delete the selected vehicle? All items from this vehicle will be deleted!", "Delete Vehicle", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If answer = DialogResult.Yes Then

            Dim SQLConn As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + CNpwInformation)

            SQLConn.Open()
            Using SQLTrans = SQLConn.BeginTransaction
                Using SQLCmd = SQLConn.CreateCommand
                    ' Added once and used by both statements, because changing CommandText leaves
                    ' the Parameters collection in place.
                    SQLCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                    SQLCmd.CommandText = "DELETE FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
                    SQLCmd.ExecuteNonQuery()
                    SQLCmd.CommandText = "DELETE FROM tbl_Vehicles WHERE Name=@vehicle"
                    SQLCmd.ExecuteNonQuery()
                End Using
                SQLTrans.Commit()
            End Using
            SQLConn.Close()
            opendatabase()
        End If
    End Sub
End Class
End Namespace
