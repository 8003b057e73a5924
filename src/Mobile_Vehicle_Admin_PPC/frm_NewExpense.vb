' Records a new expense entry for the active vehicle in the SQLite database, or updates the entry
' named by Config.activeEditID when Config.editvehicle is set. Load fills the description list
' from tbl_Keyword rows of type 3 and shows the stored odometer, but only for a new entry. Saving
' writes tbl_Entry, then calls UpdateOdometer, which finds the highest odometer across the
' vehicle's entries, keeps it in od and hands off to ExecuteOdometer to store it in tbl_Vehicles.
' Saving and cancelling both reset Config.active_EntryType to "0" before the form closes.
Imports System.Data.SQLite
Imports System
Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_NewExpense
    ''' <summary>
    ''' Highest odometer found by UpdateOdometer; ExecuteOdometer writes whatever is here, so
    ''' UpdateOdometer must fill it first.
    ''' </summary>
    Dim od As String = ""
    Sub UpdateOdometer()
        Dim sql_con As SQLite.SQLiteConnection
        Dim sql_cmd As SQLite.SQLiteCommand
        Dim sql_reader As SQLiteDataReader
        Dim SQL As String

        ' Every method builds its own connection from Config.filepath and the password in
        ' Config.CNpwInformation.
        sql_con = New SQLite.SQLiteConnection("Data Source=" & Config.filepath & _
       ";Password=" & Config.CNpwInformation)

        '***UPDATE CURRENT_ODOMETER IN tbl_Vehicles***' 

        SQL = "SELECT Odometer FROM tbl_Entry" & _
       " WHERE Vehicle_Name=@vehicle"
        ' Reads every odometer reading for the active vehicle, in no set order, so the maximum
        ' must be found by scanning.
        sql_cmd = New SQLite.SQLiteCommand(SQL, sql_con)
        sql_cmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        sql_con.Open()
        sql_reader = sql_cmd.ExecuteReader
        ' These TextBoxes only hold strings for the running and highest readings; both start at
        ' "0", so a vehicle with no entries ends with od = "0".
        Dim current_odometer As TextBox = New TextBox
        Dim max_odometer As TextBox = New TextBox
        current_odometer.Text = "0"
        max_odometer.Text = "0"

        ' Keeps the largest reading: readings 1200, 1500, 1350 leave 1500. Convert.ToInt32 throws
        ' FormatException on a reading that is not a whole number.
        While sql_reader.Read()
            current_odometer.Text = sql_reader.Item(0).ToString
            If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(max_odometer.Text) Then
                max_odometer.Text = sql_reader.Item(0).ToString
            End If
        End While
        od = max_odometer.Text
        sql_reader.Close()
        sql_con.Close()
        ' Runs only after this reader and connection are closed; ExecuteOdometer opens its own
        ' connection.
        ExecuteOdometer()
    End Sub

    ''' <summary>
    ''' Writes od into Current_Odometer of the active vehicle inside a transaction, so it depends on
    ''' UpdateOdometer having set od.
    ''' </summary>
    Sub ExecuteOdometer()
        Dim sql_connection As SQLiteConnection
        sql_connection = New SQLiteConnection("Data Source=" & Config.filepath & _
       ";Password=" & Config.CNpwInformation)
        sql_connection.Open()

        Using SQLtrans As System.Data.SQLite.SQLiteTransaction = sql_connection.BeginTransaction
            Using cmd As System.Data.SQLite.SQLiteCommand = sql_connection.CreateCommand

                'update odometer
                cmd.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@vehicle"
                cmd.Parameters.AddWithValue("@odometer", od)
                cmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                cmd.ExecuteNonQuery()
            End Using
            ' If ExecuteNonQuery throws, Commit is never reached and disposing the transaction
            ' rolls the update back.
            SQLtrans.Commit()
        End Using
        sql_connection.Close()

    End Sub

    ''' <summary>
    ''' When editing, nothing is loaded here, so the description list and odometer keep whatever
    ''' they already hold.
    ''' </summary>
    Private Sub frm_NewExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Config.editvehicle = False Then
            Dim sql_con As SQLite.SQLiteConnection
            Dim sql_cmd As SQLite.SQLiteCommand
            Dim sql_reader As SQLiteDataReader
            Dim SQL As String

            sql_con = New SQLite.SQLiteConnection("Data Source=" & Config.filepath & _
           ";Password=" & Config.CNpwInformation)

            '***GET DESCRIPTION KEYWORDS FROM tbl_Keyword***' 

            SQL = "SELECT * FROM tbl_Keyword" & _
           " WHERE Type='3'"
            sql_cmd = New SQLite.SQLiteCommand(SQL, sql_con)
            sql_con.Open()
            sql_reader = sql_cmd.ExecuteReader
            ' Cleared first so a rerun from bt_browse_Click does not duplicate the keywords.
            cb_description.Items.Clear()
            While sql_reader.Read()
                ' Column 1 of tbl_Keyword supplies the text shown in the list.
                cb_description.Items.Add(sql_reader.Item(1).ToString)
            End While
            sql_reader.Close()
            sql_con.Close()

            '***COLLECT AND DISPLAY CURRENT_ODOMETER FROM TBL_VEHICLES***'
            SQL = "SELECT Current_Odometer FROM tbl_Vehicles" & _
       " WHERE Name=@vehicle"
            sql_cmd = New SQLite.SQLiteCommand(SQL, sql_con)
            sql_cmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
            ' The same connection object is reopened for the second query.
            sql_con.Open()
            sql_reader = sql_cmd.ExecuteReader
            ' Only the first matching vehicle row is read.
            sql_reader.Read()
            num_odometer.Value = sql_reader.Item(0)
            sql_reader.Close()
            sql_con.Close()

            '***END***'
        End If

    End Sub

    ''' <summary>
    ''' Opens the vendor dialog modally; the form is refreshed only when it returns OK.
    ''' </summary>
    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim myform As New frm_Vendors
        Dim myresult As DialogResult = New DialogResult

        myresult = myform.ShowDialog()
        If myresult = DialogResult.OK Then
            ' Reruns Load so the description list reflects changes made in the dialog. The
            ' odometer and description chosen so far are put back afterwards.
            Dim odometer As Decimal = num_odometer.Value, description As Object = cb_description.SelectedItem
            frm_NewExpense_Load(sender, e)
            num_odometer.Value = odometer
            cb_description.SelectedItem = description
        End If
    End Sub

    ''' <summary>
    ''' Starts the device calculator; any failure to launch it is swallowed so the form stays open.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '##BAU calculator
        Try
            Process.Start("calc", "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A description is required because both save paths read the item at SelectedIndex.
        If cb_description.SelectedItem = Nothing Then
            MessageBox.Show("You must select a description", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '***IF EDITVEHICLE IS TRUE ONLY DO AN UPDATE'
        If Config.editvehicle = True Then
            Dim sql_connection As SQLiteConnection
            sql_connection = New SQLiteConnection("Data Source=" & Config.filepath & _
           ";Password=" & Config.CNpwInformation)
            sql_connection.Open()

            Using SQLtrans As System.Data.SQLite.SQLiteTransaction = sql_connection.BeginTransaction
                Using cmd As System.Data.SQLite.SQLiteCommand = sql_connection.CreateCommand

                    'update entry
                    cmd.CommandText = "UPDATE tbl_Entry SET Name=@name, Notes=@notes, Date=@date, Odometer=@odometer, Vendor=@vendor, Amount=@amount WHERE ID=@id"
                    cmd.Parameters.AddWithValue("@name", cb_description.Items(cb_description.SelectedIndex).ToString)
                    cmd.Parameters.AddWithValue("@notes", tb_notes.Text)
                    cmd.Parameters.AddWithValue("@date", Me.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                    ' The odometer is stored as the control's text, which UpdateOdometer later
                    ' parses as an integer.
                    cmd.Parameters.AddWithValue("@odometer", num_odometer.Text)
                    cmd.Parameters.AddWithValue("@vendor", tb_vendor.Text)
                    cmd.Parameters.AddWithValue("@amount", tb_amount.Text)
                    cmd.Parameters.AddWithValue("@id", Config.activeEditID)
                    cmd.ExecuteNonQuery()
                End Using
                SQLtrans.Commit()
            End Using
            sql_connection.Close()
            ' Recomputed after the edit, since a changed reading can raise or lower the vehicle's
            ' maximum.
            UpdateOdometer()

            'update main display
            frm_Main.opendatabase()

            '***END UPDATE PATHWAY***'
            'change after edit complete
            Config.editvehicle = False
            'reset entry type after use
            Config.active_EntryType = "0"
            ' Exit Sub keeps the insert path below from also running.
            Me.Close()
            Exit Sub
        End If

        ''get ID for new entry'
        Dim sql_connection2 As SQLiteConnection
        sql_connection2 = New SQLiteConnection("Data Source=" & Config.filepath & _
       ";Password=" & Config.CNpwInformation)
        Dim newID As Integer = 0
        Dim command As SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String
        sql = "SELECT MAX(ID) FROM tbl_Entry"

        command = New SQLiteCommand(sql, sql_connection2)

        sql_connection2.Open()
        dr = command.ExecuteReader()
        dr.Read()

        ' MAX(ID) is NULL on an empty table, giving a first ID of 0; otherwise the next ID is one
        ' past the highest, so 41 gives 42.
        If dr(0) Is DBNull.Value And Not dr(0) Is "0" Then
            newID = 0
        Else
            newID = dr(0) + 1
        End If
        ' The connection is closed here and reopened for the insert, so the ID read and the insert
        ' run on separate openings.
        dr.Close()
        sql_connection2.Close()

        ''''insert data
        sql_connection2.Open()

        Using SQLtrans As System.Data.SQLite.SQLiteTransaction = sql_connection2.BeginTransaction
            Using cmd As System.Data.SQLite.SQLiteCommand = sql_connection2.CreateCommand

                'insert new entry
                cmd.CommandText = "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount) VALUES(" & newID & ",@name,@notes,@date,@odometer,@vehicle,@type,@vendor,@amount)"
                cmd.Parameters.AddWithValue("@name", Me.cb_description.Items(cb_description.SelectedIndex).ToString)
                cmd.Parameters.AddWithValue("@notes", Me.tb_notes.Text)
                cmd.Parameters.AddWithValue("@date", Me.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@odometer", Me.num_odometer.Text)
                cmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                ' Type comes from Config.active_EntryType, which is reset to "0" once the entry is
                ' saved.
                cmd.Parameters.AddWithValue("@type", Config.active_EntryType)
                cmd.Parameters.AddWithValue("@vendor", tb_vendor.Text)
                cmd.Parameters.AddWithValue("@amount", tb_amount.Text)
                cmd.ExecuteNonQuery()
            End Using
            SQLtrans.Commit()
        End Using
        sql_connection2.Close()
        ' Called after the insert commits so the new reading is included in the maximum.
        UpdateOdometer()

        'update main display
        frm_Main.opendatabase()

        '***END UPDATE PATHWAY***'

        'reset entry type after use
        Config.active_EntryType = "0"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes without saving and clears both the entry type and edit mode, so the next use
    ''' of the form starts as a new entry.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        'reset entry type after use
        Config.active_EntryType = "0"
        Config.editvehicle = False
    End Sub

    ''' <summary>
    ''' Setting Text raises this event again: "12a" is cleared to "", then becomes "0", and the next
    ''' pass sees a number and stops.
    ''' </summary>
    Private Sub tb_amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_amount.TextChanged
        If IsNumeric(tb_amount.Text) = False Then
            tb_amount.Text = ""
        End If
        If tb_amount.Text = "" Then
            tb_amount.Text = "0"
        End If
    End Sub
End Class
End Namespace
