' Runs the main window of a vehicle log that uses two SQLite files opened with a password. A
' config file in the program folder stores the path of the data file and the unit options, and the
' data file holds vehicles, log entries, keywords and reminders. At load the config file is
' created or read, and then opendatabase fills the vehicle combo box. Selecting a vehicle runs
' ReadEntry, which lists the entries within the checked date range and type filter and then opens
' a dialog for each due reminder. Menu handlers set shared Config values such as active_EntryType
' and lastActive_Vehicle before they open entry, vehicle and reminder forms, and deletions rewrite
' the stored odometer and reload the list.
Imports System.Reflection
Imports System.IO
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_Main
    ''' <summary>
    ''' start_date and end_date are never placed on this form. They only carry the date range:
    ''' ReadEntry sets them from the checked range item and passes them to the entry query as
    ''' yyyy-MM-dd text. They are public, so they can be set from outside. When MenuItem26 is the
    ''' checked range, ReadEntry leaves them with whatever values they already hold.
    ''' </summary>
    Public start_date As New DateTimePicker
    Public end_date As New DateTimePicker
    ''' <summary>
    ''' Holds the IDs of the reminders that checkReminderDate finds due, one item each in its single
    ''' ID column. It is never shown. reminderDialog walks it to open one dialog per ID, and
    ''' createList must empty it before each check, or the IDs from earlier vehicles would pile up.
    ''' </summary>
    Private list As New ListView
    ''' <summary>
    ''' Holds the highest odometer reading that UpdateOdometer found, as text, until ExecuteOdometer
    ''' writes it to the vehicle row. It starts empty, so UpdateOdometer must run before
    ''' ExecuteOdometer for a real reading to be written.
    ''' </summary>
    Private od As String = ""
    ''' <summary>
    ''' There are three start paths. With no config file, the config table is created and the
    ''' startup form runs. With a config file whose stored data path does not exist, only the
    ''' startup form runs. Otherwise the options are loaded and the vehicle list is filled, and that
    ''' in turn lists the entries of the selected vehicle.
    ''' </summary>
    Private Sub frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The folder of the program file holds config.mvc.
        Config.AppPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
        If Not File.Exists(Config.AppPath & "\config.mvc") = True Then
            ' Opening a SQLite connection to a missing file creates the file, so CreateTables
            ' makes both config.mvc and its tbl_Config table here.
            CreateTables()
            Dim startWindow As New frm_Startup
            startWindow.ShowDialog()
        Else
            getpath()
            ' When tbl_Config has no row, getpath leaves Config.filepath unchanged, and this test
            ' then checks whatever path the field already held.
            If Not File.Exists(Config.filepath) = True Then
                Dim startWindow As New frm_Startup
                startWindow.ShowDialog()
            Else
                ' getOptions runs before opendatabase so that Config.Volume is set before
                ' ReadEntry uses it to build fuel descriptions.
                getOptions()
                opendatabase()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the data-file path from the first column of the first tbl_Config row. That is the
    ''' DBPath column that MenuItem3_Click inserts or updates.
    ''' </summary>
    Public Sub getpath()
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        ' The connection uses the config file in the program folder, found through the AppPath set
        ' at load, and the same password as every other connection in this form.
        myConnection = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc;Password=" & Config.CNpwInformation)
        Dim strSQL As String
        Dim result As SQLiteDataReader
        strSQL = "SELECT * FROM tbl_Config"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myConnection.Open()
        result = myCommand.ExecuteReader
        ' With no row, Read returns False and Config.filepath keeps its previous value.
        If result.Read() Then Config.filepath = result(0).ToString
        result.Close()
        myConnection.Close()
    End Sub
    ''' <summary>
    ''' Loads the unit settings from the first tbl_Config row, taking the columns in the order
    ''' CreateTables declares them: DBPath, Distance, Volume, MileageRate. A null Distance, as in
    ''' the row MenuItem3_Click inserts with only a path, marks the options as not set and prompts
    ''' the user instead of reading the units.
    ''' </summary>
    Public Sub getOptions()
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        myConnection = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc;Password=" & Config.CNpwInformation)
        Dim strSQL As String
        Dim result As SQLiteDataReader
        strSQL = "SELECT * FROM tbl_Config"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myConnection.Open()
        result = myCommand.ExecuteReader
        result.Read()
        If Not result(1) Is DBNull.Value Then
            ' The stored distance is used as an index into the items of cb_distance on the Options
            ' form, and the text of that item is kept. For example, a stored 1 takes the text of
            ' the second item.
            Config.Distance = Options.cb_distance.Items(result(1)).ToString
            ' Volume codes 0 and 1 both give "gal" and code 2 gives "ltr". Any other code leaves
            ' Config.Volume as it was.
            If result(2) = 0 Then
                Config.Volume = "gal"
            ElseIf result(2) = 1 Then
                Config.Volume = "gal"
            ElseIf result(2) = 2 Then
                Config.Volume = "ltr"
            End If
            ' MileageRate is stored as char(5) text and converted with CDec, which reads the
            ' decimal separator of the current culture.
            Config.MileageRate = CDec(result(3).ToString)
        Else
            Config.optionsNotSet = "1"
            MessageBox.Show("Please configure the application, Extras -> Options...", "Information")
        End If
        result.Close()
        myConnection.Close()
    End Sub
    ''' <summary>
    ''' Creates the config table and commits it in one transaction. The statement has no IF NOT
    ''' EXISTS, so it must run only on a new file. The load handler calls it only when config.mvc is
    ''' missing.
    ''' </summary>
    Public Sub CreateTables()
        Dim myConnection As SQLiteConnection
        myConnection = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc;Password=" & Config.CNpwInformation)
        myConnection.Open()
        Using trans As SQLiteTransaction = myConnection.BeginTransaction
            Using create As SQLiteCommand = myConnection.CreateCommand
                create.CommandText = "CREATE TABLE tbl_Config(DBPath char(500), Distance float, Volume float, MileageRate char(5))"
                create.ExecuteNonQuery()
            End Using
            trans.Commit()
        End Using
        myConnection.Close()
    End Sub
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Refills the vehicle combo box from tbl_Vehicles and selects a vehicle. The selection raises
    ''' SelectedIndexChanged, which reloads the entry list through ReadEntry. Every filter and range
    ''' handler relies on this chain to refresh the view.
    ''' </summary>
    Public Sub opendatabase()
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim strSQL As String
        Dim result As SQLiteDataReader
        Dim check As Integer = 0
        strSQL = "SELECT * FROM tbl_Vehicles"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myConnection.Open()
        result = myCommand.ExecuteReader
        ToolStripComboBox1.Items.Clear()
        While result.Read = True
            ' Column 0 is the vehicle type and column 1 its name. Only rows with one of the three
            ' known types are added, and the Items.Count test stops adding once two names are
            ' listed.
            If check < 2 And ToolStripComboBox1.Items.Count < 2 Then
                Dim i As Integer
                If result(0).ToString = "Passenger Vehicle" Then
                    i = 0
                    ToolStripComboBox1.Items.Add(result(1).ToString)
                ElseIf result(0).ToString = "Truck" Then
                    i = 1
                    ToolStripComboBox1.Items.Add(result(1).ToString)
                ElseIf result(0).ToString = "Motorcycle" Then
                    i = 2
                    ToolStripComboBox1.Items.Add(result(1).ToString)
                End If
            End If
        End While
        result.Close()
        myConnection.Close()
        ' With no vehicles nothing is selected, so ReadEntry is not triggered from here.
        If ToolStripComboBox1.Items.Count <> 0 Then
            ' Selecting item 0 first ensures there is a selection. After Items.Clear the index
            ' moves from -1 to 0, so the change event fires. The last active vehicle, which
            ' handlers save before they open other forms, is then reselected if one is set.
            ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items.Item(0)
            Try
                If Config.lastActive_Vehicle <> "" Then
                    ' IndexOf returns -1 for a name that is no longer listed, for example a
                    ' deleted vehicle. Indexing Items with -1 throws, and the Catch then falls
                    ' back to the first vehicle.
                    ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items(ToolStripComboBox1.Items.IndexOf(Config.lastActive_Vehicle))
                End If
            Catch ex As Exception
                ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items.Item(0)
            End Try
        End If
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        newvehicle()
    End Sub
    ''' <summary>
    ''' frm_ManagedNG is shown modally first. The new-vehicle form opens only after that dialog
    ''' closes. Most handlers below follow the same two-step order.
    ''' </summary>
    Sub newvehicle()
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        Dim newVehicleForm As New frm_NewVehicle
        newVehicleForm.ShowDialog()
    End Sub
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim aboutWin As New frm_about
        aboutWin.ShowDialog()
    End Sub
    ''' <summary>
    ''' Settings changed in the Options form are not reread here. getOptions runs only at load and
    ''' when a new data file is chosen.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim settings As New Options
        settings.ShowDialog()
    End Sub
    ''' <summary>
    ''' Config.active_Vehicle is the key used in the queries of ReadEntry, checkReminderDate,
    ''' UpdateOdometer, ExecuteOdometer and DeleteVehicle, so it must be set before ReadEntry runs.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        Config.active_Vehicle = ToolStripComboBox1.Items(ToolStripComboBox1.SelectedIndex).ToString
        ReadEntry()
    End Sub
    ''' <summary>
    ''' Builds the entry list in three stages: pick the date range from the checked range item,
    ''' query the active vehicle's entries in that range and add the rows that pass the checked type
    ''' item, then rebuild and show the due reminders. The type items choose the branch: MenuItem27
    ''' keeps types 1 to 4, MenuItem29 only 4, MenuItem30 only 2, MenuItem31 only 1 and MenuItem32
    ''' only 3.
    ''' </summary>
    Public Sub ReadEntry()
        Dim cost As Decimal
        Dim unitPrice As Decimal
        Dim dif As Integer = 0
        Dim i As Integer = 0
        ' MinDate is lowered to 200 years back so that MenuItem19's start, 150 years back, is
        ' accepted. A DateTimePicker throws when Value is set below MinDate.
        start_date.MinDate = New DateTime(Now.Year - 200, Now.Month, 1)
        If MenuItem19.Checked = True Then
            ' The range runs from the first of the current month 150 years ago up to today.
            start_date.Value = New DateTime(Now.Year - 150, Now.Month, 1)
            end_date.Value = New DateTime(Now.Year, Now.Month, Now.Day)
        ElseIf MenuItem21.Checked = True Then
            Try
                ' On day 7 or earlier, Day - 7 is zero or negative and the DateTime constructor
                ' throws, so the Catch steps back into the previous month. Example on March 3: Day
                ' - 7 = -4, dif = 4, and February in a non-leap year has 28 days, so the start is
                ' February 24, exactly seven days back. On March 7, dif = 0 gives February 28.
                start_date.Value = New DateTime(Now.Year, Now.Month, Now.Day - 7)
            Catch ex As Exception
                Try
                    dif = Math.Abs(Now.Day - 7)
                    ' In January, Now.Month - 1 is 0 and this constructor throws as well, so the
                    ' inner Catch uses December of the previous year. Example on January 3: dif =
                    ' 4 and December has 31 days, so the start is December 27.
                    start_date.Value = New DateTime(Now.Year, Now.Month - 1, DateTime.DaysInMonth(Now.Year, Now.Month - 1) - dif)
                Catch ex2 As Exception
                    dif = Math.Abs(Now.Day - 7)
                    start_date.Value = New DateTime(Now.Year - 1, 12, DateTime.DaysInMonth(Now.Year - 1, 12) - dif)
                End Try
            End Try
            end_date.Value = New DateTime(Now.Year, Now.Month, Now.Day)
        ElseIf MenuItem22.Checked = True Then
            Try
                ' Uses the same month-crossing steps as the seven-day branch, with 14 days.
                ' Example on April 10: Day - 14 = -4 throws, dif = 4, and March has 31 days, so
                ' the start is March 27.
                start_date.Value = New DateTime(Now.Year, Now.Month, Now.Day - 14)
            Catch ex As Exception
                Try
                    dif = Math.Abs(Now.Day - 14)
                    start_date.Value = New DateTime(Now.Year, Now.Month - 1, DateTime.DaysInMonth(Now.Year, Now.Month - 1) - dif)
                Catch ex2 As Exception
                    dif = Math.Abs(Now.Day - 14)
                    start_date.Value = New DateTime(Now.Year - 1, 12, DateTime.DaysInMonth(Now.Year - 1, 12) - dif)
                End Try
            End Try
            end_date.Value = New DateTime(Now.Year, Now.Month, Now.Day)
        ElseIf MenuItem23.Checked = True Then
            ' MenuItem23 runs from the first of the current month to today, and MenuItem24 from
            ' January 1 of the current year to today.
            start_date.Value = New DateTime(Now.Year, Now.Month, 1)
            end_date.Value = New DateTime(Now.Year, Now.Month, Now.Day)
        ElseIf MenuItem24.Checked = True Then
            start_date.Value = New DateTime(Now.Year, 1, 1)
            end_date.Value = New DateTime(Now.Year, Now.Month, Now.Day)
        End If
        ' Each type branch below opens its own connection and runs the same query. Only which rows
        ' are kept and how they are formatted differ.
        If MenuItem27.Checked = True Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim strSQL As String
            Dim result As SQLiteDataReader
            Dim item As ListViewItem
            ' The list is cleared before the query, so a vehicle with no entries in range shows an
            ' empty list.
            ListView1.Items.Clear()
            ' The date bounds are compared as yyyy-MM-dd text, whose string order matches date
            ' order, so both ends are inclusive when the Date column holds text in that same form.
            ' Parameters keep the vehicle name out of the SQL text.
            strSQL = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            myCommand.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            myCommand.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            myConnection.Open()
            result = myCommand.ExecuteReader
            ' BeginUpdate holds off repainting until the EndUpdate call after the loop.
            ListView1.BeginUpdate()
            While result.Read = True
                ' i counts every row read, whether it is shown or not. From the fourth row on i >
                ' 3, so only the first three rows the query returns can be listed.
                i = i + 1
                If Not (i > 3 Or ListView1.Items.Count > 3) Then
                    ' Column 6 holds the entry type code. Repair rows (2) and expense rows (3) add
                    ' the vendor from column 7 in parentheses when it is not empty, for example a
                    ' description followed by " (name)".
                    If result(6).ToString = "2" Then
                        If result(7).ToString = "" Then
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            ' The sub-items are, in order: date (column 3), description (column
                            ' 1), odometer (column 4), cost (column 8) and the entry ID (column
                            ' 0). EditEntry and DeleteEntries read the ID back from sub-item 4, so
                            ' it must stay in that place.
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString
                            ' FormatNumber with 0 decimals rounds and groups digits by the current
                            ' culture. For example, 12345.6 shows as 12,346 under en-US.
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            ' {0:C} formats the cost in the currency of the current culture. For
                            ' example, 45.5 shows as $45.50 under en-US.
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            ' ImageIndex is the type code minus one: trip 1→0, repair 2→1, expense
                            ' 3→2, fuel 4→3. EditEntry picks the form to open from this index, so
                            ' the image order and the type codes must stay aligned.
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        Else
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString + " (" + result(7).ToString + ")"
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        End If
                    ElseIf result(6).ToString = "4" Then
                        cost = CDec(result(8).ToString)
                        unitPrice = CDec(result(10).ToString)
                        Dim itemStrings(4) As String
                        itemStrings(0) = result(3).ToString
                        ' Fuel rows describe the fill from the quantity (column 9), the volume
                        ' unit from the options and the unit price (column 10). For example, 12
                        ' with gal and 3.25 gives "12 gal @ $3.25" under en-US, followed by the
                        ' vendor in parentheses. The parentheses are added even when column 7 is
                        ' empty.
                        itemStrings(1) = result(9).ToString + " " + Config.Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + result(7).ToString + ")"
                        itemStrings(2) = FormatNumber(result(4).ToString, 0)
                        itemStrings(3) = String.Format("{0:C}", cost)
                        itemStrings(4) = result(0)
                        item = New ListViewItem(itemStrings)
                        item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                        ListView1.Items.Add(item)
                    ElseIf result(6).ToString = "1" Then
                        ' Trip rows show the description alone and never add the vendor.
                        cost = CDec(result(8).ToString)
                        Dim itemStrings(4) As String
                        itemStrings(0) = result(3).ToString
                        itemStrings(1) = result(1).ToString
                        itemStrings(2) = FormatNumber(result(4).ToString, 0)
                        itemStrings(3) = String.Format("{0:C}", cost)
                        itemStrings(4) = result(0)
                        item = New ListViewItem(itemStrings)
                        item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                        ListView1.Items.Add(item)
                    ElseIf result(6).ToString = "3" Then
                        If result(7).ToString = "" Then
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        Else
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString + " (" + result(7).ToString + ")"
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        End If
                    End If
                End If
            End While
            ListView1.EndUpdate()
            result.Close()
            myConnection.Close()
        ElseIf MenuItem29.Checked = True Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim strSQL As String
            Dim result As SQLiteDataReader
            Dim item As ListViewItem
            ListView1.Items.Clear()
            strSQL = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            myCommand.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            myCommand.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            myConnection.Open()
            result = myCommand.ExecuteReader
            ListView1.BeginUpdate()
            While result.Read = True
                i = i + 1
                ' The row counter is checked before the type test here too, as in the branch that
                ' keeps all types.
                If Not (i > 3 Or ListView1.Items.Count > 3) Then
                    If result(6).ToString = "4" Then
                        cost = CDec(result(8).ToString)
                        unitPrice = CDec(result(10).ToString)
                        Dim itemStrings(4) As String
                        itemStrings(0) = result(3).ToString
                        itemStrings(1) = result(9).ToString + " " + Config.Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + result(7).ToString + ")"
                        itemStrings(2) = FormatNumber(result(4).ToString, 0)
                        itemStrings(3) = String.Format("{0:C}", cost)
                        itemStrings(4) = result(0)
                        item = New ListViewItem(itemStrings)
                        item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                        ListView1.Items.Add(item)
                    End If
                End If
            End While
            ListView1.EndUpdate()
            result.Close()
            myConnection.Close()
        ElseIf MenuItem30.Checked = True Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim strSQL As String
            Dim result As SQLiteDataReader
            Dim item As ListViewItem
            ListView1.Items.Clear()
            strSQL = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            myCommand.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            myCommand.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            myConnection.Open()
            result = myCommand.ExecuteReader
            ListView1.BeginUpdate()
            While result.Read = True
                i = i + 1
                If Not (i > 3 Or ListView1.Items.Count > 3) Then
                    ' Keeps only repair rows, formatted as in the branch that keeps all types.
                    If result(6).ToString = "2" Then
                        If result(7).ToString = "" Then
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        Else
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString + " (" + result(7).ToString + ")"
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        End If
                    End If
                End If
            End While
            ListView1.EndUpdate()
            result.Close()
            myConnection.Close()
        ElseIf MenuItem31.Checked = True Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim strSQL As String
            Dim result As SQLiteDataReader
            Dim item As ListViewItem
            ListView1.Items.Clear()
            strSQL = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            myCommand.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            myCommand.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            myConnection.Open()
            result = myCommand.ExecuteReader
            ListView1.BeginUpdate()
            While result.Read = True
                i = i + 1
                If Not (i > 3 Or ListView1.Items.Count > 3) Then
                    ' Keeps only trip rows.
                    If result(6).ToString = "1" Then
                        cost = CDec(result(8).ToString)
                        Dim itemStrings(4) As String
                        itemStrings(0) = result(3).ToString
                        itemStrings(1) = result(1).ToString
                        itemStrings(2) = FormatNumber(result(4).ToString, 0)
                        itemStrings(3) = String.Format("{0:C}", cost)
                        itemStrings(4) = result(0)
                        item = New ListViewItem(itemStrings)
                        item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                        ListView1.Items.Add(item)
                    End If
                End If
            End While
            ListView1.EndUpdate()
            result.Close()
            myConnection.Close()
        ElseIf MenuItem32.Checked = True Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim strSQL As String
            Dim result As SQLiteDataReader
            Dim item As ListViewItem
            ListView1.Items.Clear()
            strSQL = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            myCommand.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            myCommand.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            myConnection.Open()
            result = myCommand.ExecuteReader
            ListView1.BeginUpdate()
            While result.Read = True
                i = i + 1
                If Not (i > 3 Or ListView1.Items.Count > 3) Then
                    ' Keeps only expense rows, with the vendor added when present.
                    If result(6).ToString = "3" Then
                        If result(7).ToString = "" Then
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        Else
                            cost = CDec(result(8).ToString)
                            Dim itemStrings(4) As String
                            itemStrings(0) = result(3).ToString
                            itemStrings(1) = result(1).ToString + " (" + result(7).ToString + ")"
                            itemStrings(2) = FormatNumber(result(4).ToString, 0)
                            itemStrings(3) = String.Format("{0:C}", cost)
                            itemStrings(4) = result(0)
                            item = New ListViewItem(itemStrings)
                            item.ImageIndex = Convert.ToInt32(result(6).ToString) - 1
                            ListView1.Items.Add(item)
                        End If
                    End If
                End If
            End While
            ListView1.EndUpdate()
            result.Close()
            myConnection.Close()
        End If
        ' The order matters: createList empties the reminder ID list, checkReminderDate refills it
        ' for the active vehicle, and reminderDialog opens one dialog per collected ID.
        createList()
        checkReminderDate()
        reminderDialog()
    End Sub
    ''' <summary>
    ''' Resets the hidden reminder list to a single ID column with no items.
    ''' </summary>
    Public Sub createList()
        list.Columns.Clear()
        list.Items.Clear()
        Dim header As New ColumnHeader
        header.Text = "ID"
        list.Columns.Add(header)
    End Sub
    ''' <summary>
    ''' Collects the active vehicle's due reminders into the hidden list in two passes. The first
    ''' takes reminders whose Date is today or earlier. The second takes, among the rest, those
    ''' whose odometer target in column 3 is at or below the vehicle's current odometer.
    ''' Config.activeEditID is reset and used as scratch, so afterwards it holds the last ID added,
    ''' or stays empty when none is due.
    ''' </summary>
    Public Sub checkReminderDate()
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim odometer As String = ""
        Dim strSQL As String
        Dim result As SQLiteDataReader
        Config.activeEditID = ""
        ' The current odometer stays empty when the vehicle has no row or a null value; then no
        ' reminder is due by odometer.
        strSQL = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@vehicle"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        myConnection.Open()
        result = myCommand.ExecuteReader
        While result.Read = True
            If Not result(0) Is DBNull.Value Then
                odometer = CStr(result(0))
            End If
        End While
        result.Close()
        myConnection.Close()
        Dim itm As ListViewItem
        ' Today is passed as yyyy-MM-dd text, so a reminder dated today counts as due.
        strSQL = "SELECT ID FROM tbl_Reminders WHERE Vehicle_Name=@vehicle AND Date<=@today"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        myCommand.Parameters.AddWithValue("@today", Now.ToString("yyyy-MM-dd"))
        myConnection.Open()
        result = myCommand.ExecuteReader
        While result.Read = True
            If Not result(0) Is DBNull.Value Then
                Config.activeEditID = CStr(result(0))
                If Config.activeEditID <> "" Then
                    itm = New ListViewItem
                    itm.Text = Config.activeEditID
                    list.Items.Add(itm)
                End If
            End If
        End While
        result.Close()
        myConnection.Close()
        ' Reminders already due by date were listed above and are left out here, so each is
        ' shown once.
        strSQL = "SELECT * FROM tbl_Reminders WHERE Vehicle_Name=@vehicle AND (Date IS NULL OR Date>@today)"
        Dim reminderOdometer As New TextBox
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        myCommand.Parameters.AddWithValue("@today", Now.ToString("yyyy-MM-dd"))
        myConnection.Open()
        result = myCommand.ExecuteReader
        While result.Read = True
            ' Column 3 is the reminder's odometer target. Comparing it with the odometer text is
            ' numeric under Visual Basic's loose conversion: with an odometer of "15200", a target
            ' of 15000 is due and a target of 16000 is not.
            reminderOdometer.Text = Convert.ToInt32(result(3))
            If odometer <> "" AndAlso Convert.ToInt32(reminderOdometer.Text) <= odometer Then
                If Not result(0) Is DBNull.Value Then
                    Config.activeEditID = CStr(result(0))
                    If Config.activeEditID <> "" Then
                        itm = New ListViewItem
                        itm.Text = Config.activeEditID
                        list.Items.Add(itm)
                    End If
                End If
            End If
        End While
        result.Close()
        myConnection.Close()
    End Sub
    ''' <summary>
    ''' Opens one modal frm_ReminderDialog per listed ID, in list order, and sets
    ''' Config.activeEditID to that ID before each one. The next dialog opens only after the
    ''' previous one closes. With an empty list, no dialog opens.
    ''' </summary>
    Public Sub reminderDialog()
        Dim counter As Integer = 0
        Dim modal As frm_ReminderDialog
        For counter = 0 To (list.Items.Count - 1)
            modal = New frm_ReminderDialog
            Config.activeEditID = list.Items(counter).Text
            modal.ShowDialog()
        Next
    End Sub
    ''' <summary>
    ''' Loads the selected vehicle's row into a new frm_NewVehicle and opens it. The row is matched
    ''' by its name in column 1 against the selected combo text, and columns 0 to 16 go to the form
    ''' fields in the order assigned below.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim strSQL As String
        Dim edit_vehicle As New frm_NewVehicle
        Dim result As SQLiteDataReader
        ' Saving the current vehicle lets a later opendatabase call reselect it.
        Config.lastActive_Vehicle = Config.active_Vehicle
        strSQL = "SELECT * FROM tbl_Vehicles"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myConnection.Open()
        result = myCommand.ExecuteReader
        While result.Read = True
            If result(1).ToString = ToolStripComboBox1.Items.Item(ToolStripComboBox1.SelectedIndex) Then
                ' The type text picks the radio button. Any type other than the three known ones
                ' leaves all three unchecked.
                If result(0).ToString = "Passenger Vehicle" Then
                    edit_vehicle.rb_car.Checked = True
                ElseIf result(0).ToString = "Truck" Then
                    edit_vehicle.rb_truck.Checked = True
                ElseIf result(0).ToString = "Motorcycle" Then
                    edit_vehicle.rb_motorcycle.Checked = True
                End If
                edit_vehicle.tb_name.Text = result(1).ToString
                edit_vehicle.num_year.Value = Convert.ToInt32(result(2).ToString)
                edit_vehicle.num_odometer.Text = result(3).ToString
                edit_vehicle.tb_tank.Text = result(4).ToString
                edit_vehicle.tb_licenseplate.Text = result(5).ToString
                edit_vehicle.tb_ID.Text = result(6).ToString
                edit_vehicle.tb_picture.Text = result(7).ToString
                edit_vehicle.tb_agentname.Text = result(8).ToString
                edit_vehicle.tb_agentphone.Text = result(9).ToString
                edit_vehicle.tb_policynumber.Text = result(10).ToString
                edit_vehicle.tb_coveragedetails.Text = result(11).ToString
                ' Column 12 is parsed with CDate under the current culture.
                edit_vehicle.DateTimePicker1.Value = CDate(result(12).ToString)
                edit_vehicle.tb_dealername.Text = result(13).ToString
                edit_vehicle.tb_phone.Text = result(14).ToString
                edit_vehicle.tb_address.Text = result(15).ToString
                edit_vehicle.tb_notes.Text = result(16).ToString
            End If
        End While
        result.Close()
        myConnection.Close()
        ' editvehicle is raised just before the dialog opens, as EditEntry does for the entry
        ' forms. MenuItem14 lowers it before a new reminder form.
        Config.editvehicle = True
        edit_vehicle.ShowDialog()
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Each new-entry handler follows the same order. It refuses with a message when no vehicle
        ' exists, shows frm_ManagedNG, then saves the active vehicle and sets active_EntryType to
        ' the code ReadEntry uses for that type before it opens the entry form. The codes are fuel
        ' 4 here, repair 2, trip 1 and expense 3.
        Dim entry As frm_NewFuel
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        entry = New frm_NewFuel
        Config.lastActive_Vehicle = Config.active_Vehicle
        Config.active_EntryType = "4"
        entry.ShowDialog()
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim entry As frm_NewRepair
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        entry = New frm_NewRepair
        Config.lastActive_Vehicle = Config.active_Vehicle
        Config.active_EntryType = "2"
        entry.ShowDialog()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim entry As frm_NewTrip
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        entry = New frm_NewTrip
        Config.lastActive_Vehicle = Config.active_Vehicle
        Config.active_EntryType = "1"
        entry.ShowDialog()
    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim entry As frm_NewExpense
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        entry = New frm_NewExpense
        Config.lastActive_Vehicle = Config.active_Vehicle
        Config.active_EntryType = "3"
        entry.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the entry form that matches the first selected row, chosen by its ImageIndex: 3 fuel,
    ''' 2 expense, 1 repair, 0 trip. It fills the form from tbl_Entry and sets active_EntryType and
    ''' editvehicle before showing it. Callers must make sure a row is selected, as MenuItem42_Click
    ''' does, because SelectedIndices.Item(0) throws on an empty selection.
    ''' </summary>
    Public Sub EditEntry()
        Config.lastActive_Vehicle = Config.active_Vehicle
        Dim SelectedEntry As Integer = ListView1.SelectedIndices.Item(0)
        If ListView1.Items(SelectedEntry).ImageIndex = 3 Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim fuel_entry As New frm_NewFuel
            Dim strSQL As String
            Dim result As SQLiteDataReader
            ' Keyword rows are filtered by the same type code as the entry, and column 1 holds the
            ' keyword text.
            strSQL = "SELECT * FROM tbl_Keyword WHERE Type='4'"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            ' The keyword list must be filled before the entry is read, because the stored vendor
            ' is selected from that list. A vendor missing from the list leaves none selected.
            fuel_entry.cb_vendor.Items.Clear()
            While result.Read = True
                fuel_entry.cb_vendor.Items.Add(result(1).ToString)
            End While
            result.Close()
            myConnection.Close()
            ' The whole table is scanned, and rows are matched by comparing column 0 as text with
            ' the ID in sub-item 4.
            strSQL = "SELECT * FROM tbl_Entry"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            While result.Read = True
                If result(0).ToString = ListView1.Items.Item(SelectedEntry).SubItems(4).Text Then
                    ' activeEditID is set to the matched entry's ID before the form opens, and
                    ' active_EntryType is set after the scan.
                    Config.activeEditID = result(0)
                    fuel_entry.tb_notes.Text = result(2)
                    fuel_entry.DateTimePicker1.Value = CDate(result(3))
                    fuel_entry.num_odometer.Text = result(4).ToString
                    fuel_entry.cb_vendor.SelectedItem = result(7)
                    fuel_entry.tb_totalcost.Text = result(8)
                    fuel_entry.tb_num.Text = result(9)
                    fuel_entry.tb_cost.Text = result(10)
                End If
            End While
            result.Close()
            myConnection.Close()
            Config.active_EntryType = "4"
            Config.editvehicle = True
            fuel_entry.ShowDialog()
        ElseIf ListView1.Items(SelectedEntry).ImageIndex = 2 Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim entry As New frm_NewExpense
            Dim strSQL As String
            Dim result As SQLiteDataReader
            strSQL = "SELECT * FROM tbl_Keyword WHERE Type='3'"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            entry.cb_description.Items.Clear()
            While result.Read = True
                entry.cb_description.Items.Add(result(1).ToString)
            End While
            result.Close()
            myConnection.Close()
            strSQL = "SELECT * FROM tbl_Entry"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            While result.Read = True
                If result(0).ToString = ListView1.Items.Item(SelectedEntry).SubItems(4).Text Then
                    Config.activeEditID = result(0)
                    ' Expense rows keep their description in column 1, which is selected from the
                    ' keyword list. The vendor in column 7 goes into a plain text box.
                    entry.cb_description.SelectedItem = result(1)
                    entry.tb_notes.Text = result(2)
                    entry.DateTimePicker1.Value = CDate(result(3))
                    entry.num_odometer.Text = result(4).ToString
                    entry.tb_vendor.Text = result(7)
                    entry.tb_amount.Text = result(8)
                End If
            End While
            result.Close()
            myConnection.Close()
            Config.active_EntryType = "3"
            Config.editvehicle = True
            entry.ShowDialog()
        ElseIf ListView1.Items(SelectedEntry).ImageIndex = 1 Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim entry As New frm_NewRepair
            Dim strSQL As String
            Dim result As SQLiteDataReader
            ' Repair entries use the same columns as expense entries, with the type 2 keywords.
            strSQL = "SELECT * FROM tbl_Keyword WHERE Type='2'"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            entry.cb_description.Items.Clear()
            While result.Read = True
                entry.cb_description.Items.Add(result(1).ToString)
            End While
            result.Close()
            myConnection.Close()
            strSQL = "SELECT * FROM tbl_Entry"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            While result.Read = True
                If result(0).ToString = ListView1.Items.Item(SelectedEntry).SubItems(4).Text Then
                    Config.activeEditID = result(0)
                    entry.cb_description.SelectedItem = result(1)
                    entry.tb_notes.Text = result(2)
                    entry.DateTimePicker1.Value = CDate(result(3))
                    entry.num_odometer.Text = result(4).ToString
                    entry.tb_vendor.Text = result(7)
                    entry.tb_amount.Text = result(8)
                End If
            End While
            result.Close()
            myConnection.Close()
            Config.active_EntryType = "2"
            Config.editvehicle = True
            entry.ShowDialog()
        ElseIf ListView1.Items(SelectedEntry).ImageIndex = 0 Then
            Dim myConnection As SQLiteConnection
            Dim myCommand As SQLiteCommand
            myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim entry As New frm_NewTrip
            Dim strSQL As String
            Dim result As SQLiteDataReader
            strSQL = "SELECT * FROM tbl_Keyword WHERE Type='1'"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            entry.cb_vendor.Items.Clear()
            While result.Read = True
                entry.cb_vendor.Items.Add(result(1).ToString)
            End While
            result.Close()
            myConnection.Close()
            strSQL = "SELECT * FROM tbl_Entry"
            myCommand = New SQLiteCommand(strSQL, myConnection)
            myConnection.Open()
            result = myCommand.ExecuteReader
            While result.Read = True
                If result(0).ToString = ListView1.Items.Item(SelectedEntry).SubItems(4).Text Then
                    Config.activeEditID = result(0)
                    entry.tb_notes.Text = result(2)
                    entry.DateTimePicker1.Value = CDate(result(3))
                    entry.tb_description.Text = result(1)
                    ' A trip entry has only one stored odometer, column 4, so the start and end
                    ' odometer fields both get it. Column 10 fills both tb_cost and
                    ' NumericUpDown1.
                    entry.num_odometer.Text = result(4)
                    entry.num_odometerEnd.Text = result(4)
                    entry.cb_vendor.SelectedItem = result(7)
                    entry.tb_totalcost.Text = result(8)
                    entry.tb_num.Text = result(9)
                    entry.tb_cost.Text = result(10)
                    entry.NumericUpDown1.Text = result(10).ToString
                End If
            End While
            result.Close()
            myConnection.Close()
            Config.active_EntryType = "1"
            Config.editvehicle = True
            entry.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Guards EditEntry: an empty list or no selection shows a message instead.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be edited.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim SelectedEntries As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        If SelectedEntries.Count = 0 Then
            MessageBox.Show("Please select an item to edit.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            EditEntry()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, deletes each selected entry by the ID in its sub-item 4, committing one
    ''' transaction per entry. It then recomputes the vehicle's current odometer from the remaining
    ''' entries and reloads the combo box and the list.
    ''' </summary>
    Public Sub DeleteEntries()
        Dim result As DialogResult = New DialogResult
        result = MessageBox.Show("Do you really want to delete the selected item(s)?", "Delete Item(s)", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If result = DialogResult.Yes Then
            Config.lastActive_Vehicle = Config.active_Vehicle
            Dim SelectedEntries As ListView.SelectedIndexCollection = ListView1.SelectedIndices
            Dim myConnection As SQLiteConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            ' The connection is opened and closed once per entry. An exception partway through
            ' leaves the earlier deletions committed.
            For Each SelectedEntry As Integer In SelectedEntries
                myConnection.Open()
                Using trans As SQLiteTransaction = myConnection.BeginTransaction
                    Using delete As SQLiteCommand = myConnection.CreateCommand
                        delete.CommandText = "DELETE FROM tbl_Entry WHERE ID=@id"
                        delete.Parameters.AddWithValue("@id", ListView1.Items.Item(SelectedEntry).SubItems(4).Text)
                        delete.ExecuteNonQuery()
                    End Using
                    trans.Commit()
                End Using
                myConnection.Close()
            Next
            ' UpdateOdometer must run first, because it sets od, the value ExecuteOdometer writes
            ' to the vehicle row.
            UpdateOdometer()
            ExecuteOdometer()
            ' opendatabase reselects lastActive_Vehicle, saved above, so the same vehicle's list
            ' is shown again.
            opendatabase()
        End If
    End Sub
    ''' <summary>
    ''' Finds the highest Odometer among the active vehicle's entries by scanning them all, keeps it
    ''' in od and writes it with ExecuteOdometer. Example: readings 1200, 900 and 1500 leave 1500.
    ''' With no entries, od becomes "0".
    ''' </summary>
    Public Sub UpdateOdometer()
        Dim myConnection As SQLiteConnection
        Dim myCommand As SQLiteCommand
        myConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim strSQL As String
        Dim result As SQLiteDataReader
        strSQL = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
        myCommand = New SQLiteCommand(strSQL, myConnection)
        myCommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        myConnection.Open()
        result = myCommand.ExecuteReader
        ' The TextBoxes serve only to hold strings. Each comparison converts both sides with
        ' Convert.ToInt32, so readings must be whole numbers within the Int32 range.
        Dim current_odometer As New TextBox
        Dim max_odometer As New TextBox
        current_odometer.Text = "0"
        max_odometer.Text = "0"
        While result.Read = True
            current_odometer.Text = result(0).ToString
            If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(max_odometer.Text) Then
                max_odometer.Text = result(0).ToString
            End If
        End While
        od = max_odometer.Text
        result.Close()
        myConnection.Close()
        ExecuteOdometer()
    End Sub
    ''' <summary>
    ''' Writes od to Current_Odometer of the vehicle named by Config.active_Vehicle in one
    ''' transaction. No row changes if no vehicle has that name.
    ''' </summary>
    Public Sub ExecuteOdometer()
        Dim myConnection As SQLiteConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        myConnection.Open()
        Using trans As SQLiteTransaction = myConnection.BeginTransaction
            Using update As SQLiteCommand = myConnection.CreateCommand
                update.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@vehicle"
                update.Parameters.AddWithValue("@odometer", od)
                update.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                update.ExecuteNonQuery()
            End Using
            trans.Commit()
        End Using
        myConnection.Close()
    End Sub
    ''' <summary>
    ''' Guards DeleteEntries the same way MenuItem42 guards EditEntry.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be deleted.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim SelectedEntries As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        If SelectedEntries.Count = 0 Then
            MessageBox.Show("Please select an item to delete.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            DeleteEntries()
        End If
    End Sub
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        DeleteVehicle()
    End Sub
    ''' <summary>
    ''' After confirmation, removes all entries of the active vehicle and then the vehicle row in
    ''' one transaction, so both deletes commit together or not at all. It then reloads the combo
    ''' box.
    ''' </summary>
    Public Sub DeleteVehicle()
        Dim result As DialogResult = New DialogResult
        result = MessageBox.Show("Do you really want to delete the selected vehicle? All items from this vehicle will be deleted!", "Delete Vehicle", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If result = DialogResult.Yes Then
            Dim myConnection As SQLiteConnection = New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            myConnection.Open()
            Using trans As SQLiteTransaction = myConnection.BeginTransaction
                Using delete As SQLiteCommand = myConnection.CreateCommand
                    ' The parameter is added once and stays on the command, so both statements
                    ' below bind the same vehicle name.
                    delete.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                    delete.CommandText = "DELETE FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
                    delete.ExecuteNonQuery()
                    delete.CommandText = "DELETE FROM tbl_Vehicles WHERE Name=@vehicle"
                    delete.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            myConnection.Close()
            ' The deleted name is no longer listed, so opendatabase falls back to the first
            ' vehicle when lastActive_Vehicle still names it.
            opendatabase()
        End If
    End Sub
    ''' <summary>
    ''' The type filter items act as a radio group: each handler checks its own item, clears the
    ''' other four and reloads through opendatabase, which leads on to ReadEntry.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        MenuItem29.Checked = False
        MenuItem30.Checked = False
        MenuItem31.Checked = False
        MenuItem32.Checked = False
        MenuItem27.Checked = True
        opendatabase()
    End Sub
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        MenuItem29.Checked = True
        MenuItem30.Checked = False
        MenuItem31.Checked = False
        MenuItem32.Checked = False
        MenuItem27.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        MenuItem29.Checked = False
        MenuItem30.Checked = True
        MenuItem31.Checked = False
        MenuItem32.Checked = False
        MenuItem27.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        MenuItem29.Checked = False
        MenuItem30.Checked = False
        MenuItem31.Checked = True
        MenuItem32.Checked = False
        MenuItem27.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        MenuItem29.Checked = False
        MenuItem30.Checked = False
        MenuItem31.Checked = False
        MenuItem32.Checked = True
        MenuItem27.Checked = False
        opendatabase()
    End Sub
    ''' <summary>
    ''' The statistics form is guarded like the entry handlers and opens after frm_ManagedNG closes.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        Dim quick_Stats As New frm_QuickStatistics
        quick_Stats.ShowDialog()
    End Sub
    ''' <summary>
    ''' Points the app at another database file. With a path already stored, the config row is
    ''' updated. Otherwise a first row is inserted.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            Dim managedNGW As New frm_ManagedNG
            managedNGW.ShowDialog()
            Dim ofd As OpenFileDialog = New OpenFileDialog
            ofd.Filter = "Mobile Vehicle Admin Database|*.mva"
            Dim result As DialogResult = ofd.ShowDialog()
            If result = DialogResult.OK Then
                ' A non-empty Config.filepath is taken to mean the config row exists. The UPDATE
                ' has no WHERE clause, so it sets DBPath in every tbl_Config row.
                If Config.filepath <> "" Then
                    Dim myConnection As SQLiteConnection = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc" & ";Password=" & Config.CNpwInformation)
                    myConnection.Open()
                    Using trans As SQLiteTransaction = myConnection.BeginTransaction
                        Using update As SQLiteCommand = myConnection.CreateCommand
                            update.CommandText = "UPDATE tbl_Config SET DBPath=@path"
                            update.Parameters.AddWithValue("@path", ofd.FileName)
                            update.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    myConnection.Close()
                    ' Config.filepath changes only after the config write has committed, so a
                    ' failed write keeps the old path in memory.
                    Config.filepath = ofd.FileName
                    ' getOptions and opendatabase reload the units and the vehicle list for the
                    ' newly chosen file.
                    getOptions()
                    opendatabase()
                Else
                    Dim myConnection As SQLiteConnection = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc;Password=" & Config.CNpwInformation)
                    myConnection.Open()
                    ' CreateTables made the config file with the password, so it is opened with it;
                    ' ChangePassword keeps that password and SetPassword makes the next Open use it.
                    myConnection.ChangePassword(Config.CNpwInformation)
                    myConnection.Close()
                    myConnection.SetPassword(Config.CNpwInformation)
                    myConnection.Open()
                    Using trans As SQLiteTransaction = myConnection.BeginTransaction
                        Using insert As SQLiteCommand = myConnection.CreateCommand
                            ' Only DBPath is inserted, so the other columns stay null and
                            ' getOptions asks the user to set the options.
                            insert.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@path)"
                            insert.Parameters.AddWithValue("@path", ofd.FileName)
                            insert.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    myConnection.Close()
                    Config.filepath = ofd.FileName
                    getOptions()
                    opendatabase()
                End If
            End If
        Catch ex As Exception
            ' Any exception in these steps is shown in a message box instead of ending the
            ' application.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The range items act as a radio group like the type items. MenuItem26 is cleared too, so
    ''' picking a fixed range drops a custom one.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        MenuItem19.Checked = True
        MenuItem21.Checked = False
        MenuItem22.Checked = False
        MenuItem23.Checked = False
        MenuItem24.Checked = False
        MenuItem26.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        MenuItem19.Checked = False
        MenuItem21.Checked = True
        MenuItem22.Checked = False
        MenuItem23.Checked = False
        MenuItem24.Checked = False
        MenuItem26.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        MenuItem19.Checked = False
        MenuItem21.Checked = False
        MenuItem22.Checked = True
        MenuItem23.Checked = False
        MenuItem24.Checked = False
        MenuItem26.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        MenuItem19.Checked = False
        MenuItem21.Checked = False
        MenuItem22.Checked = False
        MenuItem23.Checked = True
        MenuItem24.Checked = False
        MenuItem26.Checked = False
        opendatabase()
    End Sub
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        MenuItem19.Checked = False
        MenuItem21.Checked = False
        MenuItem22.Checked = False
        MenuItem23.Checked = False
        MenuItem24.Checked = True
        MenuItem26.Checked = False
        opendatabase()
    End Sub
    ''' <summary>
    ''' The custom range becomes the checked item only when frm_CustomDates returns OK, but the list
    ''' is reloaded either way. ReadEntry has no branch for MenuItem26, so it uses whatever
    ''' start_date and end_date already hold.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim customDates As New frm_CustomDates
        Dim result As DialogResult = New DialogResult
        result = customDates.ShowDialog()
        If result = DialogResult.OK Then
            MenuItem19.Checked = False
            MenuItem21.Checked = False
            MenuItem22.Checked = False
            MenuItem23.Checked = False
            MenuItem24.Checked = False
            MenuItem26.Checked = True
        End If
        opendatabase()
    End Sub
    ''' <summary>
    ''' Reminder management uses the same vehicle guard and frm_ManagedNG step as the entry
    ''' handlers.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        Dim reminders As New frm_ManageReminders
        reminders.ShowDialog()
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        ' editvehicle may still be True from an earlier edit, because EditEntry and
        ' MenuItem4_Click raise it. It is lowered here, and active_EntryType is set to 2, before
        ' the new reminder form opens.
        Config.editvehicle = False
        Dim reminder As New frm_Reminder
        Config.active_EntryType = "2"
        reminder.ShowDialog()
    End Sub
    ''' <summary>
    ''' The database info form opens without a vehicle guard, after frm_ManagedNG closes.
    ''' </summary>
    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        Dim managedNGW As New frm_ManagedNG
        managedNGW.ShowDialog()
        Dim infoWindow As New frm_DBInfo
        infoWindow.ShowDialog()
    End Sub
End Class
End Namespace
