' Handles the main form's menu and toolbar commands, and converts an older SQLite vehicle database
' into the format this form uses. Most vehicle commands refuse to run while ToolStripComboBox1 has
' no items. Several handlers show a frm_ManagedNG dialog as a modal first step before opening
' their own dialog, and others just forward to a sibling click handler with the same sender and e.
' The import handler creates a new password-protected database with four tables. It then copies
' the source Vehicle, Entry, Keyword and Notification tables into them one row at a time, turning
' numeric dates into yyyy-MM-dd text and renumbering entry types on the way. Other handlers store
' a path in exportpath before calling export(), set the editvehicle and active_EntryType fields
' before the reminder dialog, or open web pages and PDF manuals.
#Region "Imports"
Imports QSS.Components.Windows.Forms
Imports System.Data.SQLite
Imports OpenNETCF.Desktop.Communication
Imports Microsoft.Win32
Imports System.Net.Mail
#End Region

Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "Form_Order"
    ''' <summary>
    ''' Exports the list view after two dialogs: frm_ManagedNG first, then a save dialog. Only an OK
    ''' from the save dialog stores the chosen file name in the exportpath field and then calls
    ''' export(), so export() always runs after exportpath has been set for this export.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' If there are no rows, the method returns before any dialog opens.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be exported.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' ShowDialog is modal, so the save dialog opens only after this form closes. Its result is
        ' not read, so closing it in any way still leads on to the file choice.
        Dim MainFrm As New frm_ManagedNG
        MainFrm.ShowDialog()
        Dim result As DialogResult

        Dim dialog As New SaveFileDialog
        ' Der Filter bestimmt, welche Dateitypen angezeigt werden 
        result = Nothing
        ' Only .xml files are listed. With the dialog's default settings, a name typed without an
        ' extension gets .xml appended.
        dialog.Filter = "XML-Excel Table (*.xml)|*.xml"
        result = dialog.ShowDialog()
        ' Cancel or closing the dialog leaves exportpath as it was and exports nothing.
        If result = DialogResult.OK Then
            Me.exportpath = dialog.FileName
            export()
        End If
    End Sub

    ''' <summary>
    ''' With an empty vehicle combo box only the info message appears, and neither frm_ManagedNG nor
    ''' the reminder list is shown.
    ''' </summary>
    Private Sub ManageRemindersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageRemindersToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            Dim MainFrm As New frm_ManagedNG
            MainFrm.ShowDialog()
            Dim ReminderView As New frm_ManageReminders
            ReminderView.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog for a new reminder. The two form-level fields are assigned before
    ''' frm_Reminder is shown, so they already hold False and "2" while that modal dialog runs.
    ''' </summary>
    Private Sub ReminderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            Dim MainFrm As New frm_ManagedNG
            MainFrm.ShowDialog()
            editvehicle = False

            Dim reminderForm As New frm_Reminder
            Dim result As DialogResult
            result = Nothing

            ' The type code is kept as a string, the same form in which the import below writes
            ' the Type column.
            active_EntryType = "2"

            reminderForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and frm_ManagedNG step as the reminder commands, followed by the statistics
    ''' dialog.
    ''' </summary>
    Private Sub StatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            Dim MainFrm As New frm_ManagedNG
            MainFrm.ShowDialog()
            Dim Statis As New frm_Statistics
            Statis.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar shortcut for the reminder command. The empty check here repeats the one inside
    ''' ReminderToolStripMenuItem_Click, so with no vehicles the message shows once and the delegate
    ''' is never reached.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            ReminderToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Toolbar shortcut for the export command. It checks ListView1 just as the menu handler does,
    ''' so the export dialogs open only when there are rows to write.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be exported.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            ToolStripMenuItem3_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Process.Start with a web address hands it to the shell, which opens it in the default
    ''' browser. There is no Try here, so a failure to start the browser raises out of the click
    ''' handler.
    ''' </summary>
    Private Sub TechnicalSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalSupportToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor-site.example/support.html")
    End Sub

    Private Sub FrequentlyAskedQuestionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrequentlyAskedQuestionsToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor-site.example/FAQ.html")
    End Sub

    Private Sub MobileVehicleAdminHomepageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileVehicleAdminHomepageToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor-site.example/MVA.html")
    End Sub

    ''' <summary>
    ''' Opens the same page as the homepage item above. No update check happens in this handler.
    ''' </summary>
    Private Sub CheckForUpdateUpgradeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateUpgradeToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor-site.example/MVA.html")
    End Sub

    ''' <summary>
    ''' Converts an older database file into a new one next to it. The steps run in this order:
    ''' frm_ManagedNG dialog, source selection, target path choice, creation of an encrypted target
    ''' with four empty tables, then four copy passes from the source, and finally a message. No
    ''' exceptions are caught, so a failure part-way leaves a target file holding only the tables
    ''' and rows written so far.
    ''' </summary>
    Private Sub ImportDBToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDBToolStripMenuItem1.Click
        Dim dialog As New OpenFileDialog
        Dim sourceQuery As String
        Dim dialogSave As New SaveFileDialog
        Dim result As DialogResult
        Dim sourcePath, path, targetPath As String
        result = Nothing
        sourcePath = ""
        path = ""
        targetPath = ""

        ' This dialog is shown before the file dialog, so it appears even when the user then
        ' cancels the import.
        Dim MainFrm As New frm_ManagedNG
        MainFrm.ShowDialog()

        dialogSave.Filter = "Mobile Vehicle Admin Database|*.mva"
        ' The open dialog lists only *.dat files. The save dialog, used only when a target is
        ' chosen by hand, lists *.mva.
        dialog.Filter = "Two Peaks Mobile Vehicle Manager DB v3 (*.dat)|*.dat"
        result = dialog.ShowDialog()

        ' Cancel ends the handler here, before any file is created or deleted.
        If result = DialogResult.OK Then
            sourcePath = dialog.FileName
            path = dialog.FileName
            ' The target name swaps the last three characters for "mva": cars.dat becomes cars.mva
            ' in the same folder. A source such as a.db, whose extension is not three characters,
            ' becomes amva.
            targetPath = path.Remove(path.Length - 3, 3)
            targetPath += "mva"
            ' When the target already exists, Yes deletes it. No asks for another path, and
            ' cancelling that second dialog ends the import before anything is written.
            If System.IO.File.Exists(targetPath) Then
                result = MessageBox.Show("The export-path/file allready exists! (" & targetPath & ") Do you want to overwrite the file (Yes) or select a new path (No)?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If result = Windows.Forms.DialogResult.Yes Then
                    ' The file is deleted so that the Open below creates a fresh, empty database.
                    ' The CREATE TABLE statements would fail on a file that already has these
                    ' tables.
                    System.IO.File.Delete(targetPath)
                ElseIf result = Windows.Forms.DialogResult.No Then
                    ' The file picked here is deleted for the same reason. File.Delete does not
                    ' throw when the file does not exist yet, so a brand-new name works too.
                    result = dialogSave.ShowDialog
                    If result = Windows.Forms.DialogResult.OK Then
                        targetPath = dialogSave.FileName
                        System.IO.File.Delete(targetPath)
                    Else
                        Exit Sub
                    End If
                End If
            End If
            ' Opening a connection on a path with no file makes SQLite create an empty database
            ' there.
            Dim sqlite_conn As New SQLiteConnection("Data Source=" & targetPath)
            sqlite_conn.Open()
            ' ChangePassword encrypts the open, still-empty database with CNpwInformation. After
            ' Close, SetPassword makes the next Open on this connection supply the same password,
            ' which is why every Open of sqlite_conn below is preceded by SetPassword.
            sqlite_conn.ChangePassword(CNpwInformation)
            sqlite_conn.Close()
            sqlite_conn.SetPassword(CNpwInformation)
            sqlite_conn.Open()

            ' Each of the four tables is created in its own transaction, with the connection
            ' closed and reopened between them. The blocks differ only in the CREATE TABLE text.
            ' SQLite accepts type names such as char(100) or string(10) but does not enforce their
            ' lengths.
            Using trans As SQLiteTransaction = sqlite_conn.BeginTransaction()
                Using command = sqlite_conn.CreateCommand()
                    command.CommandText = "CREATE TABLE tbl_Vehicles(Vehicle_Type char(20), Name char(100), Year char(5), Current_Odometer char(10), Tank char(10), License_plate char(50), V_ID char(50), Picture char(100), Agent_name char(50), Agent_phone char(50), Policy_number char(50), Coverage_details char(500), Expiration_date char(20), Dealer_name char(100), Phone char(50), Address char(200), Notes char (1000))"
                    command.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            sqlite_conn.Close()

            sqlite_conn.SetPassword(CNpwInformation)
            sqlite_conn.Open()

            Using trans As SQLiteTransaction = sqlite_conn.BeginTransaction()
                Using command = sqlite_conn.CreateCommand()
                    command.CommandText = "CREATE TABLE tbl_Entry(ID float, Name char(100), Notes char(1000), Date char(20), Odometer char(10), Vehicle_Name char(100), Type char(5), Vendor char(100), Amount string(10), Custom1 char(10), Custom2 char(10))"
                    command.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            sqlite_conn.Close()

            sqlite_conn.SetPassword(CNpwInformation)
            sqlite_conn.Open()

            Using trans As SQLiteTransaction = sqlite_conn.BeginTransaction()
                Using command = sqlite_conn.CreateCommand()
                    command.CommandText = "CREATE TABLE tbl_Keyword(ID float, Name char(100), Type char(5))"
                    command.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            sqlite_conn.Close()

            sqlite_conn.SetPassword(CNpwInformation)
            sqlite_conn.Open()

            Using trans As SQLiteTransaction = sqlite_conn.BeginTransaction()
                Using command = sqlite_conn.CreateCommand()
                    command.CommandText = "CREATE TABLE tbl_Reminders(ID float, Name char(100), Date char(20), Odometer char(10), Vehicle_Name char(100))"
                    command.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            sqlite_conn.Close()


            ' The source connections carry no password. The target connection gives the password
            ' in its connection string, so it opens without SetPassword.
            Dim source_sqlite_conn As New SQLiteConnection("Data Source=" & sourcePath)
            Dim target_sqlite_conn As New SQLiteConnection("Data Source=" & targetPath & ";Password=" & CNpwInformation)
            ' A second connection on the source file, used for vehicle-name lookups while the
            ' Entry and Notification readers stay open on source_sqlite_conn.
            Dim vehicle_sqlite_conn As New SQLiteConnection("Data Source=" & sourcePath)


            ' These strings hold the values of one source vehicle row. Each loop pass overwrites
            ' them before building its insert.
            Dim sql, Vehicle_Type, VName, VYear, VKm, VLicense, VCode,
            VAgent, VPhone, VPolicy, VCoverage, VExpiration, VDealer, VContact,
            VAddress, VPicture, VNotes As String

            sql = ""
            Vehicle_Type = ""
            VName = ""
            VYear = ""
            VKm = ""
            VLicense = ""
            VCode = ""
            VAgent = ""
            VPhone = ""
            VPolicy = ""
            VCoverage = ""
            VExpiration = ""
            VDealer = ""
            VContact = ""
            VAddress = ""
            VPicture = ""
            VNotes = ""


            ' First pass: every source Vehicle row becomes one tbl_Vehicles row.
            sourceQuery = "SELECT * FROM Vehicle"
            Dim source_sqlite_cmd As New SQLiteCommand(sourceQuery, source_sqlite_conn)
            Dim target_sqlite_cmd As SQLiteCommand
            Dim source_sqlite_reader As SQLiteDataReader
            Dim target_sqlite_reader As SQLiteDataReader
            ' Counts the source vehicle rows. The count sizes countVehicles after this loop.
            Dim countstart As Integer = 0
            source_sqlite_conn.Open()
            source_sqlite_reader = source_sqlite_cmd.ExecuteReader()
            While source_sqlite_reader.Read()
                countstart += 1
                ' Source Vehicle columns are read by position: 2 name, 17 year, 16 odometer, 6
                ' licence plate, 7 V_ID, 18 picture, 12 agent, 13 agent phone, 11 policy, 14
                ' coverage, 15 expiration, 8 dealer, 9 Phone, 10 address, 3 notes. A different
                ' source layout means changing these indexes.
                If (((source_sqlite_reader(2)).ToString()) IsNot DBNull.Value) Then
                    VName = ((source_sqlite_reader(2)).ToString())
                Else
                    VName = ""
                End If
                If (((source_sqlite_reader(17)).ToString()) IsNot DBNull.Value) Then
                    VYear = ((source_sqlite_reader(17)).ToString())
                Else
                    VYear = ""
                End If
                If (((source_sqlite_reader(16)).ToString()) IsNot DBNull.Value) Then
                    VKm = ((source_sqlite_reader(16)).ToString())
                Else
                    VKm = ""
                End If
                If (((source_sqlite_reader(6)).ToString()) IsNot DBNull.Value) Then
                    VLicense = (((source_sqlite_reader(6)).ToString()))
                Else
                    VLicense = ""
                End If
                If (((source_sqlite_reader(7)).ToString()) IsNot DBNull.Value) Then
                    VCode = (((source_sqlite_reader(7)).ToString()))
                Else
                    VCode = ""
                End If
                If (((source_sqlite_reader(18)).ToString()) IsNot DBNull.Value) Then
                    VPicture = (((source_sqlite_reader(18)).ToString()))
                Else
                    VPicture = ""
                End If
                If (((source_sqlite_reader(12)).ToString()) IsNot DBNull.Value) Then
                    VAgent = (((source_sqlite_reader(12)).ToString()))
                Else
                    VAgent = ""
                End If
                If (((source_sqlite_reader(13)).ToString()) IsNot DBNull.Value) Then
                    VPhone = (((source_sqlite_reader(13)).ToString()))
                Else
                    VPhone = ""
                End If
                If (((source_sqlite_reader(11)).ToString()) IsNot DBNull.Value) Then
                    VPolicy = (((source_sqlite_reader(11)).ToString()))
                Else
                    VPolicy = ""
                End If
                If (((source_sqlite_reader(14)).ToString()) IsNot DBNull.Value) Then
                    VCoverage = (((source_sqlite_reader(14)).ToString()))
                Else
                    VCoverage = ""
                End If
                ' The source stores the expiration as an OLE Automation date number. FromOADate
                ' turns a non-empty value into a DateTime, which is written as yyyy-MM-dd text, so
                ' the time of day is dropped: 2.0 and 2.75 give the same string. Text that is not
                ' numeric makes CDbl throw.
                If (((source_sqlite_reader(15)).ToString()) <> "") Then
                    VExpiration = (((source_sqlite_reader(15)).ToString()))
                    Dim DateVExpiration As DateTime = DateTime.FromOADate(CDbl(VExpiration))
                    VExpiration = (DateVExpiration.ToString("yyyy-MM-dd"))
                Else
                    VExpiration = ""
                End If
                If (((source_sqlite_reader(8)).ToString()) IsNot DBNull.Value) Then
                    VDealer = (((source_sqlite_reader(8)).ToString()))
                Else
                    VDealer = ""
                End If
                If (((source_sqlite_reader(9)).ToString()) IsNot DBNull.Value) Then
                    VContact = (((source_sqlite_reader(9)).ToString()))
                Else
                    VContact = ""
                End If
                If (((source_sqlite_reader(10)).ToString()) IsNot DBNull.Value) Then
                    VAddress = (((source_sqlite_reader(10)).ToString()))
                Else
                    VAddress = ""
                End If
                If (((source_sqlite_reader(3)).ToString()) IsNot DBNull.Value) Then
                    VNotes = (((source_sqlite_reader(3)).ToString()))
                Else
                    VNotes = ""
                End If

                ' Vehicle_Type and Tank are literals in the SQL, so every imported vehicle gets
                ' 'Passenger Vehicle' and tank '0'. All other values go in as parameters, so
                ' quotes inside names need no escaping.
                sql = "INSERT INTO tbl_Vehicles(Vehicle_Type, Name, Year, Current_Odometer, Tank, License_plate, V_ID, Picture, Agent_name, Agent_phone, Policy_number, Coverage_details, Expiration_date, Dealer_name, Phone, Address, Notes) VALUES('Passenger Vehicle', @Name, @Year, @Odometer, '0', @License, @VID, @Picture, @Agent, @AgentPhone, @Policy, @Coverage, @Expiration, @Dealer, @Phone, @Address, @Notes)"
                target_sqlite_cmd = New SQLiteCommand(sql, target_sqlite_conn)
                target_sqlite_cmd.Parameters.AddWithValue("@Name", VName)
                target_sqlite_cmd.Parameters.AddWithValue("@Year", VYear)
                target_sqlite_cmd.Parameters.AddWithValue("@Odometer", VKm)
                target_sqlite_cmd.Parameters.AddWithValue("@License", VLicense)
                target_sqlite_cmd.Parameters.AddWithValue("@VID", VCode)
                target_sqlite_cmd.Parameters.AddWithValue("@Picture", VPicture)
                target_sqlite_cmd.Parameters.AddWithValue("@Agent", VAgent)
                target_sqlite_cmd.Parameters.AddWithValue("@AgentPhone", VPhone)
                target_sqlite_cmd.Parameters.AddWithValue("@Policy", VPolicy)
                target_sqlite_cmd.Parameters.AddWithValue("@Coverage", VCoverage)
                target_sqlite_cmd.Parameters.AddWithValue("@Expiration", VExpiration)
                target_sqlite_cmd.Parameters.AddWithValue("@Dealer", VDealer)
                target_sqlite_cmd.Parameters.AddWithValue("@Phone", VContact)
                target_sqlite_cmd.Parameters.AddWithValue("@Address", VAddress)
                target_sqlite_cmd.Parameters.AddWithValue("@Notes", VNotes)
                ' The target connection is opened and closed around every single insert.
                ' ExecuteReader runs the INSERT, and the reader it returns holds no rows, so it is
                ' closed at once.
                target_sqlite_conn.Open()
                target_sqlite_reader = target_sqlite_cmd.ExecuteReader()
                target_sqlite_reader.Close()
                target_sqlite_conn.Close()   'Ist einzigartig da der Conn einen Password ND hat
            End While
            ' The reader and connection are closed before source_sqlite_conn is reused for the
            ' Entry query.
            source_sqlite_reader.Close()
            source_sqlite_conn.Close()
            sourceQuery = "SELECT * FROM Entry"
            source_sqlite_cmd = New SQLiteCommand(sourceQuery, source_sqlite_conn)
            source_sqlite_conn.Open()
            source_sqlite_reader = source_sqlite_cmd.ExecuteReader()
            ' Sized from the first loop's vehicle count. With countstart = 3 the declaration
            ' allows indexes 0 to 2, which is three slots.
            Dim countVehicles(countstart - 1) As String
            While source_sqlite_reader.Read()
                If (((source_sqlite_reader(8)).ToString()) IsNot DBNull.Value) Then
                    Array.Sort(countVehicles)
                    If (Array.BinarySearch(countVehicles, ((source_sqlite_reader(8)).ToString()))) < 0 Then
                        countVehicles(0) = (((source_sqlite_reader(8)).ToString()))
                    End If

                End If
            End While
            Array.Sort(countVehicles)
            source_sqlite_reader.Close()
            source_sqlite_conn.Close()
            ' These variables are reused by the Entry, Keyword and Notification passes. Each pass
            ' assigns every field it inserts, so no value carries over from an earlier row.
            Dim EID, EName, ENotes, EDate, EKm, EVehicle, EType, EVendor, ECosts, ECustom1, ECustom2 As String

            EID = ""
            EName = ""
            ENotes = ""
            EDate = ""
            EKm = ""
            EVehicle = ""
            EType = ""
            EVendor = ""
            ECosts = ""
            ECustom1 = ""
            ECustom2 = ""
            source_sqlite_conn.Open()
            ' source_sqlite_cmd still holds "SELECT * FROM Entry", so this second pass reads the same
            ' Entry rows again. The first pass only filled countVehicles.
            source_sqlite_reader = source_sqlite_cmd.ExecuteReader()
            While source_sqlite_reader.Read()

                ' Source Entry columns by position: 0 ID, 2 name, 3 notes, 6 date, 7 odometer, 8
                ' vehicle ID, 9 type, 10 vendor, 11 amount, 12 Custom1, 13 Custom2.
                If (((source_sqlite_reader(0)).ToString()) IsNot DBNull.Value) Then
                    EID = (((source_sqlite_reader(0)).ToString()))
                Else
                    EID = ""
                End If
                If (((source_sqlite_reader(2)).ToString()) IsNot DBNull.Value) Then
                    EName = (((source_sqlite_reader(2)).ToString()))
                Else
                    EName = ""
                End If
                If (((source_sqlite_reader(3)).ToString()) IsNot DBNull.Value) Then
                    ENotes = (((source_sqlite_reader(3)).ToString()))
                Else
                    ENotes = ""
                End If
                ' Same OLE Automation date conversion as the vehicle expiration, giving yyyy-MM-dd
                ' text or an empty string.
                If (((source_sqlite_reader(6)).ToString()) <> "") Then
                    Dim DateEDate As DateTime = DateTime.FromOADate(CDbl((source_sqlite_reader(6)).ToString()))
                    EDate = (DateEDate.ToString("yyyy-MM-dd"))
                Else
                    EDate = ""
                End If
                If (((source_sqlite_reader(7)).ToString()) IsNot DBNull.Value) Then
                    EKm = (((source_sqlite_reader(7)).ToString()))
                Else
                    EKm = ""
                End If
                If (((source_sqlite_reader(8)).ToString()) IsNot DBNull.Value) Then
                    ' The entry's Vehicle column holds the ID of its source Vehicle row. The loop
                    ' below takes the Name of the row with that ID; with no such row the vehicle
                    ' name stays empty.
                    EVehicle = ""
                    ' The whole Vehicle table is read again for every entry through
                    ' vehicle_sqlite_conn. IDs are compared as text, so an integer 5 and the text
                    ' "5" match. If several rows share the ID, the last one read sets EVehicle.
                    Dim otherRows As Integer = 0
                    sql = "SELECT ID, Name FROM Vehicle"
                    Dim vehicle_sqlite_cmd As SQLiteCommand
                    Dim vehicle_sqlite_reader As SQLiteDataReader
                    vehicle_sqlite_cmd = New SQLiteCommand(sql, vehicle_sqlite_conn)
                    vehicle_sqlite_conn.Open()
                    vehicle_sqlite_reader = vehicle_sqlite_cmd.ExecuteReader()
                    While vehicle_sqlite_reader.Read
                        If (vehicle_sqlite_reader(0).ToString()) = (source_sqlite_reader(8).ToString()) Then
                            EVehicle = (((vehicle_sqlite_reader(1)).ToString()))
                        Else
                            otherRows += 1
                        End If
                    End While
                    vehicle_sqlite_reader.Close()
                    vehicle_sqlite_conn.Close()
                Else
                    EVehicle = ""

                End If
                If (((source_sqlite_reader(9)).ToString()) IsNot DBNull.Value) Then
                    EType = (((source_sqlite_reader(9)).ToString()))
                    ' Entry type codes are renumbered: source 1 becomes 4, 3 becomes 1, 4 becomes
                    ' 3, and 2 stays 2. Any other text, such as "5" or an empty value, is copied
                    ' unchanged.
                    If EType = "1" Then
                        EType = "4"
                    ElseIf EType = "2" Then
                        EType = "2"
                    ElseIf EType = "3" Then
                        EType = "1"
                    ElseIf EType = "4" Then
                        EType = "3"
                    End If
                Else
                    EType = ""
                End If
                If (((source_sqlite_reader(10)).ToString()) IsNot DBNull.Value) Then
                    EVendor = (((source_sqlite_reader(10)).ToString()))
                Else
                    EVendor = ""
                End If
                If (((source_sqlite_reader(11)).ToString()) IsNot DBNull.Value) Then
                    ECosts = ((source_sqlite_reader(11)).ToString())
                    ECosts.Replace(".", ",")
                Else
                    ECosts = ""
                End If
                If (((source_sqlite_reader(12)).ToString()) IsNot DBNull.Value) Then
                    ECustom1 = (((source_sqlite_reader(12)).ToString()))
                    ECustom1.Replace(".", ",")
                Else
                    ECustom1 = ""
                End If
                If (((source_sqlite_reader(13)).ToString()) IsNot DBNull.Value) Then
                    ECustom2 = (((source_sqlite_reader(13)).ToString()))
                    ECustom2.Replace(".", ",")
                Else
                    ECustom2 = ""
                End If

                ' EID is passed as text into the float ID column. SQLite's type affinity stores
                ' numeric text such as "12" as the real number 12.0.
                sql = "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) VALUES(@ID, @Name, @Notes, @Date, @Odometer, @Vehicle, @Type, @Vendor, @Amount, @Custom1, @Custom2)"
                target_sqlite_cmd = New SQLiteCommand(sql, target_sqlite_conn)
                target_sqlite_cmd.Parameters.AddWithValue("@ID", EID)
                target_sqlite_cmd.Parameters.AddWithValue("@Name", EName)
                target_sqlite_cmd.Parameters.AddWithValue("@Notes", ENotes)
                target_sqlite_cmd.Parameters.AddWithValue("@Date", EDate)
                target_sqlite_cmd.Parameters.AddWithValue("@Odometer", EKm)
                target_sqlite_cmd.Parameters.AddWithValue("@Vehicle", EVehicle)
                target_sqlite_cmd.Parameters.AddWithValue("@Type", EType)
                target_sqlite_cmd.Parameters.AddWithValue("@Vendor", EVendor)
                target_sqlite_cmd.Parameters.AddWithValue("@Amount", ECosts)
                target_sqlite_cmd.Parameters.AddWithValue("@Custom1", ECustom1)
                target_sqlite_cmd.Parameters.AddWithValue("@Custom2", ECustom2)

                target_sqlite_conn.Open()
                target_sqlite_reader = target_sqlite_cmd.ExecuteReader()
                target_sqlite_reader.Close()
                target_sqlite_conn.Close()   'Ist einzigartig da der Conn einen Password ND hat
            End While
            source_sqlite_reader.Close()
            source_sqlite_conn.Close()

            ' Keyword pass: columns 0, 2 and 3 go into ID, Name and Type unchanged. Unlike
            ' entries, keyword types are not renumbered.
            sourceQuery = "SELECT * FROM Keyword"
            source_sqlite_cmd = New SQLiteCommand(sourceQuery, source_sqlite_conn)
            source_sqlite_conn.Open()
            source_sqlite_reader = source_sqlite_cmd.ExecuteReader()
            While source_sqlite_reader.Read()
                If (((source_sqlite_reader(0)).ToString()) IsNot DBNull.Value) Then
                    EID = (((source_sqlite_reader(0)).ToString()))
                Else
                    EID = ""
                End If
                If (((source_sqlite_reader(2)).ToString()) IsNot DBNull.Value) Then
                    EName = (((source_sqlite_reader(2)).ToString()))
                Else
                    EName = ""
                End If
                If (((source_sqlite_reader(3)).ToString()) IsNot DBNull.Value) Then
                    EType = (((source_sqlite_reader(3)).ToString()))
                Else
                    EType = ""
                End If

                sql = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(@ID, @Name, @Type)"
                target_sqlite_cmd = New SQLiteCommand(sql, target_sqlite_conn)
                target_sqlite_cmd.Parameters.AddWithValue("@ID", EID)
                target_sqlite_cmd.Parameters.AddWithValue("@Name", EName)
                target_sqlite_cmd.Parameters.AddWithValue("@Type", EType)
                target_sqlite_conn.Open()
                target_sqlite_reader = target_sqlite_cmd.ExecuteReader()
                target_sqlite_reader.Close()
                target_sqlite_conn.Close()   'Ist einzigartig da der Conn einen Password ND hat
            End While
            source_sqlite_reader.Close()
            source_sqlite_conn.Close()

            ' Notification pass: columns 0 ID, 2 name, 5 date, 6 odometer and 7 vehicle ID go into
            ' tbl_Reminders. The date and vehicle name are resolved as in the Entry pass.
            sourceQuery = "SELECT * FROM Notification"
            source_sqlite_cmd = New SQLiteCommand(sourceQuery, source_sqlite_conn)
            source_sqlite_conn.Open()
            source_sqlite_reader = source_sqlite_cmd.ExecuteReader()
            Dim otherRows2 As Integer

            While source_sqlite_reader.Read()
                If (((source_sqlite_reader(0)).ToString()) IsNot DBNull.Value) Then
                    EID = (((source_sqlite_reader(0)).ToString()))
                Else
                    EID = ""
                End If
                If (((source_sqlite_reader(2)).ToString()) IsNot DBNull.Value) Then
                    EName = (((source_sqlite_reader(2)).ToString()))
                Else
                    EName = ""
                End If
                ' A non-empty date is converted with FromOADate and written as yyyy-MM-dd. An
                ' empty cell gives an empty string.
                If (((source_sqlite_reader(5)).ToString()) <> "") Then
                    Dim DateEDate As DateTime = DateTime.FromOADate(CDbl((source_sqlite_reader(5)).ToString()))
                    EDate = (DateEDate.ToString("yyyy-MM-dd"))
                Else
                    EDate = ""
                End If
                If (((source_sqlite_reader(6)).ToString()) IsNot DBNull.Value) Then
                    EKm = (((source_sqlite_reader(6)).ToString()))
                Else
                    EKm = ""
                End If
                If (((source_sqlite_reader(7)).ToString()) IsNot DBNull.Value) Then
                    ' Uses the same lookup by vehicle ID as the Entry import, so reminders resolve
                    ' vehicle names the same way.
                    EVehicle = ""
                    otherRows2 = 0
                    sql = "SELECT ID, Name FROM Vehicle"
                    Dim vehicle_sqlite_cmd As SQLiteCommand
                    Dim vehicle_sqlite_reader As SQLiteDataReader
                    vehicle_sqlite_cmd = New SQLiteCommand(sql, vehicle_sqlite_conn)
                    vehicle_sqlite_conn.Open()
                    vehicle_sqlite_reader = vehicle_sqlite_cmd.ExecuteReader()
                    While vehicle_sqlite_reader.Read
                        If (vehicle_sqlite_reader(0).ToString()) = (source_sqlite_reader(7).ToString()) Then
                            EVehicle = (((vehicle_sqlite_reader(1)).ToString()))
                        Else
                            otherRows2 += 1
                        End If
                    End While
                    vehicle_sqlite_reader.Close()
                    vehicle_sqlite_conn.Close()
                Else
                    EVehicle = ""
                End If

                sql = "INSERT INTO tbl_Reminders(ID, Name, Date, Odometer, Vehicle_Name) VALUES(@ID, @Name, @Date, @Odometer, @Vehicle)"
                target_sqlite_cmd = New SQLiteCommand(sql, target_sqlite_conn)
                target_sqlite_cmd.Parameters.AddWithValue("@ID", EID)
                target_sqlite_cmd.Parameters.AddWithValue("@Name", EName)
                target_sqlite_cmd.Parameters.AddWithValue("@Date", EDate)
                target_sqlite_cmd.Parameters.AddWithValue("@Odometer", EKm)
                target_sqlite_cmd.Parameters.AddWithValue("@Vehicle", EVehicle)
                target_sqlite_conn.Open()
                target_sqlite_reader = target_sqlite_cmd.ExecuteReader()
                target_sqlite_reader.Close()
                target_sqlite_conn.Close()   'Ist einzigartig da der Conn einen Password ND hat
            End While
            source_sqlite_reader.Close()
            source_sqlite_conn.Close()

            ' The handler does not open the new file. The message only tells the user where it was
            ' written.
            MessageBox.Show("The Import-process has now ended. You can open the Database: " & targetPath, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Second menu entry point for the fuel-entry command. It repeats the empty-vehicle check, then
    ''' forwards the same sender and e to the existing handler.
    ''' </summary>
    Private Sub FuelEntryToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FuelEntryToolStripMenuItem1.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            FuelEntryToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Second entry point for the repair command, with the same empty check and forwarding as the
    ''' fuel item.
    ''' </summary>
    Private Sub RepairOrMaintenanceToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepairOrMaintenanceToolStripMenuItem1.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            RepairOrMaintenanceToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Second entry point for the trip command, with the same empty check and forwarding.
    ''' </summary>
    Private Sub TripToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TripToolStripMenuItem1.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            TripToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Second entry point for the other-expense command, with the same empty check and forwarding.
    ''' </summary>
    Private Sub OtherExpenseToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtherExpenseToolStripMenuItem1.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            OtherExpenseToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Second entry point for the reminder command. The forwarded handler checks the combo box
    ''' again, so this guard and that one always agree.
    ''' </summary>
    Private Sub ReminderToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReminderToolStripMenuItem1.Click
        If ToolStripComboBox1.Items.Count = 0 Then
            MessageBox.Show("There are no vehicles in this database. Please add a new vehicle.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        Else
            ReminderToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the vehicle commands, this one has no empty-vehicle check. frm_ManagedNG is shown
    ''' first, then RapidSync as a modal dialog.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim MainFrm As New frm_ManagedNG
        MainFrm.ShowDialog()
        Dim RS As New RapidSync
        RS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the PDF in the application folder with its default viewer. Any exception, such as a
    ''' missing file or no registered viewer, is caught and ignored, so the click then does nothing
    ''' visible.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\Getting_Started.pdf")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the user manual: the file is taken from the startup folder, and every
    ''' failure to open it is swallowed silently.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\User_Manual.pdf")
        Catch ex As Exception
        End Try
    End Sub


#End Region

End Class
End Namespace
