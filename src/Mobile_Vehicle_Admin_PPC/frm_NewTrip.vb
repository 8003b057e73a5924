' A form for adding or editing one trip entry in the SQLite entry table for the vehicle named in
' Config.active_Vehicle. When Config.editvehicle is False, loading fills the category list, the
' odometer fields and the mileage rate from the database. Saving either updates the row at
' Config.activeEditID or inserts a new row. It then calls UpdateOdometer, which passes the
' vehicle's highest entry odometer through the field od to ExecuteOdometer for writing into
' tbl_Vehicles. Finally it refreshes frm_Main and resets the Config flags.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_NewTrip

    ''' <summary>
    ''' Recomputes the vehicle's current odometer from all of its entries, so it must run after the
    ''' new or edited entry is committed. Otherwise the saved reading would not be counted.
    ''' </summary>
    Public Sub UpdateOdometer()
        Dim cmd As SQLiteCommand
        Dim CNInformation As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim reader As SQLiteDataReader
        Dim odometerCheck As String = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
        cmd = New SQLiteCommand(odometerCheck, CNInformation)
        cmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        CNInformation.Open()
        reader = cmd.ExecuteReader()
        ' These TextBoxes only hold strings. current_odometer takes each row and max_odometer keeps the largest seen,
        ' starting at "0". Rows 20100, 19800 and 20350 leave 20350, and no rows leave "0". Every
        ' Odometer value must parse as Int32.
        Dim current_odometer As New TextBox, max_odometer As New TextBox
        current_odometer.Text = "0" : max_odometer.Text = "0"
        Do While reader.Read
            current_odometer.Text = reader(0).ToString()
            If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(max_odometer.Text) Then max_odometer.Text = reader(0).ToString()
        Loop
        ' ExecuteOdometer reads od, so od has to be set here before that call.
        od = max_odometer.Text
        reader.Close()
        CNInformation.Close()
        ExecuteOdometer()
    End Sub
    ''' <summary>
    ''' Holds the value ExecuteOdometer writes. It stays empty until UpdateOdometer runs, so calling
    ''' ExecuteOdometer first would write an empty string.
    ''' </summary>
    Private od As String = ""
    Public Sub ExecuteOdometer()
        Dim CNInformation As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        CNInformation.Open()
        ' The single UPDATE is committed as one transaction. If no tbl_Vehicles row has the active
        ' vehicle's Name, nothing changes.
        Using Transaction As SQLiteTransaction = CNInformation.BeginTransaction()
            Using Command As SQLiteCommand = CNInformation.CreateCommand()
                Command.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@name"
                Command.Parameters.AddWithValue("@odometer", od)
                Command.Parameters.AddWithValue("@name", Config.active_Vehicle)
                Command.ExecuteNonQuery()
            End Using
            Transaction.Commit()
        End Using
        CNInformation.Close()
    End Sub

    Private Sub frm_NewTrip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In edit mode the whole load is skipped, so the controls keep whatever values they
        ' already hold.
        If Config.editvehicle = False Then
            Dim CNConfig As SQLiteConnection
            Dim cmd As SQLiteCommand
            Dim CNInformation As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim reader As SQLiteDataReader
            ' Each keyword row of Type '1' adds its second column to the category list, in the
            ' order the query returns them.
            Dim sqlCheck As String = "SELECT * FROM tbl_Keyword WHERE Type='1'"
            cmd = New SQLiteCommand(sqlCheck, CNInformation)
            CNInformation.Open() 'open and read
            reader = cmd.ExecuteReader
            cb_vendor.Items.Clear()
            Do While reader.Read
                cb_vendor.Items.Add(reader(1).ToString)
            Loop
            reader.Close()
            CNInformation.Close()

            sqlCheck = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@name"
            cmd = New SQLiteCommand(sqlCheck, CNInformation)
            cmd.Parameters.AddWithValue("@name", Config.active_Vehicle)
            CNInformation.Open() 'open and read
            reader = cmd.ExecuteReader
            ' The result of Read is not checked, so a row for the active vehicle is expected to
            ' exist.
            reader.Read()
            num_odometer.Value = CDec(reader(0))
            ' The end odometer starts 100 above the stored reading. For example, 20350 gives a
            ' start of 20350 and an end of 20450.
            num_odometerEnd.Value = CDec(reader(0) + 100)
            reader.Close()
            CNInformation.Close()

            CNConfig = New SQLiteConnection("Data Source=" & Config.AppPath & "\config.mvc;Password=" & Config.CNpwInformation)
            sqlCheck = "SELECT * FROM tbl_Config"
            cmd = New SQLiteCommand(sqlCheck, CNConfig)
            CNConfig.Open() 'open and read
            reader = cmd.ExecuteReader
            reader.Read()
            ' When the first config row's second column is null, the options are flagged as not
            ' set and tb_num keeps its value. Otherwise the fourth column becomes the rate.
            If reader(1) IsNot DBNull.Value Then
                tb_num.Text = reader(3).ToString
            Else
                Config.optionsNotSet = "1"
                MessageBox.Show("Please configure the application, Extras -> Options...", "Information")
            End If
            reader.Close()
            CNConfig.Close()
        End If
    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim frm As New frm_Vendors
        Dim dr As DialogResult = New DialogResult
        dr = frm.ShowDialog()
        If dr = DialogResult.OK Then
            ' Reloading refills the category list. The odometers, mileage rate and category chosen
            ' so far are put back afterwards.
            Dim odometer As Decimal = num_odometer.Value, odometerEnd As Decimal = num_odometerEnd.Value, rate As String = tb_num.Text, category As Object = cb_vendor.SelectedItem
            ' Calling the Load handler directly reruns its queries, but only outside edit mode.
            frm_NewTrip_Load(sender, e)
            num_odometer.Value = odometer
            num_odometerEnd.Value = odometerEnd
            tb_num.Text = rate
            cb_vendor.SelectedItem = category
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Any failure to start the calculator is swallowed.
            Process.Start("calc", "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The end reading is the start plus the trip distance: a start of 20350 and a distance of
        ' 42 give 20392. The distance is also copied into tb_cost.
        num_odometerEnd.Value = num_odometer.Value + NumericUpDown1.Value
        tb_cost.Text = NumericUpDown1.Value
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A category is required before anything is written.
        If cb_vendor.SelectedItem = Nothing Then
            MessageBox.Show("You must select a category", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If Config.editvehicle = True Then
                Dim CN_Update As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
                CN_Update.Open()
                Using Transaction As SQLiteTransaction = CN_Update.BeginTransaction()
                    Using Command As SQLiteCommand = CN_Update.CreateCommand()
                        Command.CommandText = "UPDATE tbl_Entry SET Notes=@notes, Date=@date, Odometer=@odometer, Vendor=@vendor, Amount=@amount, Custom1=@custom1, Custom2=@custom2 WHERE ID=@id"
                        Command.Parameters.AddWithValue("@notes", tb_notes.Text)
                        Command.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        ' The end odometer is stored as the entry's Odometer, so the later
                        ' UpdateOdometer scan includes it.
                        Command.Parameters.AddWithValue("@odometer", num_odometerEnd.Text)
                        Command.Parameters.AddWithValue("@vendor", cb_vendor.Items(cb_vendor.SelectedIndex).ToString)
                        Command.Parameters.AddWithValue("@amount", tb_totalcost.Text)
                        Command.Parameters.AddWithValue("@custom1", tb_num.Text)
                        Command.Parameters.AddWithValue("@custom2", tb_cost.Text)
                        ' Only the row whose ID matches Config.activeEditID is changed.
                        Command.Parameters.AddWithValue("@id", Config.activeEditID)
                        Command.ExecuteNonQuery()
                    End Using
                    Transaction.Commit()
                End Using
                CN_Update.Close()
                ' Recomputes the vehicle odometer and refreshes the main form. Clearing
                ' editvehicle and the entry type then makes the next opening of this form start a
                ' new entry.
                UpdateOdometer()
                frm_Main.opendatabase()
                Config.editvehicle = False
                Config.active_EntryType = "0"
                Me.Close()
            Else
                Dim CN_Insert As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
                Dim New_ID As Integer = 0
                ' The new ID is MAX(ID) plus one, read before the insert on its own connection.
                ' For example, a highest ID of 57 gives 58. An empty table returns null, which
                ' leads to 0.
                Dim maxIDQuery As String = "SELECT MAX(ID) FROM tbl_Entry"
                Dim maxIDCommand As New SQLiteCommand(maxIDQuery, CN_Insert)
                CN_Insert.Open()
                Dim maxIDReader As SQLiteDataReader = maxIDCommand.ExecuteReader
                maxIDReader.Read()
                If maxIDReader(0) Is DBNull.Value And Not maxIDReader(0) Is "0" Then
                    New_ID = 0
                Else
                    New_ID = maxIDReader(0) + 1
                End If
                maxIDReader.Close()
                CN_Insert.Close()
                CN_Insert.Open()
                Using Transaction As SQLiteTransaction = CN_Insert.BeginTransaction()
                    Using Command As SQLiteCommand = CN_Insert.CreateCommand()
                        ' New_ID is built into the SQL text as an integer, while every other value
                        ' goes through a parameter.
                        Command.CommandText = "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) VALUES(" & New_ID & ",@name,@notes,@date,@odometer,@vehicle,@type,@vendor,@amount,@custom1,@custom2)"
                        Command.Parameters.AddWithValue("@name", tb_description.Text)
                        Command.Parameters.AddWithValue("@notes", tb_notes.Text)
                        Command.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        Command.Parameters.AddWithValue("@odometer", num_odometerEnd.Text)
                        Command.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                        ' The entry type comes from Config.active_EntryType, which is reset to "0"
                        ' once the save finishes.
                        Command.Parameters.AddWithValue("@type", Config.active_EntryType)
                        Command.Parameters.AddWithValue("@vendor", cb_vendor.Items(cb_vendor.SelectedIndex).ToString)
                        Command.Parameters.AddWithValue("@amount", tb_totalcost.Text)
                        Command.Parameters.AddWithValue("@custom1", tb_num.Text)
                        Command.Parameters.AddWithValue("@custom2", tb_cost.Text)
                        Command.ExecuteNonQuery()
                    End Using
                    Transaction.Commit()
                End Using
                CN_Insert.Close()
                UpdateOdometer()
                frm_Main.opendatabase()
                Config.active_EntryType = "0"
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling closes the form without saving and resets the same flags a save would.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        Config.active_EntryType = "0"
        Config.editvehicle = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim num As Decimal = 0
        Dim cost As Decimal = 0
        ' Both texts are converted implicitly to Decimal. The TextChanged handlers below keep them
        ' numeric and turn blanks into "0".
        num = tb_num.Text
        cost = tb_cost.Text
        Try
            ' The product is shown with four decimals, so a rate of 0.35 and an amount of 120 give
            ' 42.0000.
            tb_totalcost.Text = FormatNumber(num * cost, 4)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Setting Text re-fires this handler. Non-numeric text becomes "" and then "0", and the pass
    ''' that sees "0" stops, so bad or blank input always ends as "0".
    ''' </summary>
    Private Sub tb_num_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_num.TextChanged
        If Not IsNumeric(tb_num.Text) Then
            tb_num.Text = ""
        End If
        If tb_num.Text = "" Then
            tb_num.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Follows the same rule as tb_num: non-numeric or blank input ends as "0".
    ''' </summary>
    Private Sub tb_cost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_cost.TextChanged
        If Not IsNumeric(tb_cost.Text) Then
            tb_cost.Text = ""
        End If
        If tb_cost.Text = "" Then
            tb_cost.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' The total keeps the same numeric rule, so the saved Amount is never blank.
    ''' </summary>
    Private Sub tb_totalcost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_totalcost.TextChanged
        If Not IsNumeric(tb_totalcost.Text) Then
            tb_totalcost.Text = ""
        End If
        If tb_totalcost.Text = "" Then
            tb_totalcost.Text = "0"
        End If
    End Sub
End Class
End Namespace
