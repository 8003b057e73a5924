' Lets the user record a fuel purchase for the active vehicle or edit an existing one, then keeps
' the vehicle's current odometer in step with its entries. Loading reads the tank size from the
' SQLite database and, for new entries, the vendor list and current odometer. A quick-select panel
' proposes the fuel quantity as a fraction of the tank, and a calculator button derives one of
' quantity, unit cost or total from the other two. Saving writes or updates a row in tbl_Entry.
' UpdateOdometer then recomputes the vehicle's highest odometer, ExecuteOdometer stores it in
' tbl_Vehicles, and the main form reloads.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_NewFuel
    ''' <summary>
    ''' Carries the highest odometer found by UpdateOdometer to ExecuteOdometer. It starts empty, so
    ''' ExecuteOdometer only writes a meaningful value after UpdateOdometer has filled it.
    ''' </summary>
    Dim od As String = ""

    ''' <summary>
    ''' Scans every entry of the active vehicle, of any entry type, and keeps the largest odometer.
    ''' For example, readings 1200, 1500 and 1350 give 1500, and with no entries the result stays
    ''' "0". It then calls ExecuteOdometer, so callers run it after their own entry is committed for
    ''' the new reading to count.
    ''' </summary>
    Public Sub UpdateOdometer()
        Dim SQLiteCon As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim SQLiteCmd As SQLiteCommand
        Dim query As String = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
        SQLiteCmd = New SQLiteCommand(query, SQLiteCon)
        SQLiteCmd.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
        SQLiteCon.Open()
        Dim reader As SQLiteDataReader = SQLiteCmd.ExecuteReader()
        ' The text boxes only serve as string holders for the current reading and the running
        ' maximum; readings are compared as 32-bit integers.
        Dim current_odometer As New TextBox
        Dim max_odometer As New TextBox
        current_odometer.Text = "0"
        max_odometer.Text = "0"
        While (reader.Read())
            current_odometer.Text = reader.Item(0).ToString()

            If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(max_odometer.Text) Then
                max_odometer.Text = reader.Item(0).ToString()
            End If
        End While
        od = max_odometer.Text
        reader.Close()
        SQLiteCon.Close()
        ExecuteOdometer()
    End Sub

    ''' <summary>
    ''' Writes od into Current_Odometer of the tbl_Vehicles row whose Name matches the active
    ''' vehicle, inside a transaction that is committed before the connection closes.
    ''' </summary>
    Public Sub ExecuteOdometer()
        Dim SQLiteCon As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        SQLiteCon.Open()
        Using SQLitetrn As SQLiteTransaction = SQLiteCon.BeginTransaction
            Using SQLitecmd As SQLiteCommand = SQLiteCon.CreateCommand
                SQLitecmd.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@name"
                SQLitecmd.Parameters.AddWithValue("@odometer", od)
                SQLitecmd.Parameters.AddWithValue("@name", Config.active_Vehicle)
                SQLitecmd.ExecuteNonQuery()
            End Using
            SQLitetrn.Commit()
        End Using
        SQLiteCon.Close()
    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim vendors As New frm_Vendors
        Dim dres As System.Windows.Forms.DialogResult = New System.Windows.Forms.DialogResult()
        dres = vendors.ShowDialog
        If dres = System.Windows.Forms.DialogResult.OK Then
            ' Reruns the load handler so the tank value and vendor list are read again. The vendor
            ' list is only refilled when not editing; the odometer and vendor chosen so far are put
            ' back afterwards.
            Dim odometer As Decimal = num_odometer.Value, vendor As Object = cb_vendor.SelectedItem
            frm_NewFuel_Load(sender, e)     'REFRESH TEXTBOX
            num_odometer.Value = odometer
            cb_vendor.SelectedItem = vendor
        End If
    End Sub


    ''' <summary>
    ''' Opens the quick-select panel. A blank or zero tank value only produces a warning, since the
    ''' radio buttons then have no usable tank size to divide.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = True

        If Label9.Text = "" Or Label9.Text = "0" Then
            MessageBox.Show("It is highly recommended to set the vehicle's tank value in the vehicle properties to can use the Quickselect function", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Launches the system calculator; any failure to start it is ignored.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'start calc
        Try
            Process.Start("calc", "")
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Accepts the quick-select result as the fuel quantity and hides the panel.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        tb_num.Text = Label13.Text
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the panel without changing the quantity.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Each radio button sets the proposed quantity to a fraction of the tank shown in Label9; with
    ''' a tank of 60 the four buttons give 15, 30, 45 and 60. Tank text that cannot be converted to
    ''' a number makes the division throw, which is caught, leaving Label13 unchanged.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Try
                Label13.Text = Label9.Text / 4
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            Try
                Label13.Text = Label9.Text / 2
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            Try
                Label13.Text = ((Label9.Text / 4) * 3)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            Try
                Label13.Text = Label9.Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cancels without saving and clears the entry type and edit flag in Config.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        Config.active_EntryType = "0"
        Config.editvehicle = False
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A vendor is required before either path writes anything.
        If cb_vendor.SelectedItem = Nothing Then
            MessageBox.Show("You must select a vendor", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            '---------------------------------------------------------------------
            '--------------------EDIT THE ENTRY SECTION---------------------------
            '---------------------------------------------------------------------
            If editvehicle = True Then
                Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                cn.Open() 'IMPORTANT
                Using trn As SQLiteTransaction = cn.BeginTransaction
                    Using cmd As SQLiteCommand = cn.CreateCommand
                        ' The update leaves Vehicle_Name and Type as stored. Amount holds the
                        ' total cost, Custom1 the quantity and Custom2 the unit cost, and the date
                        ' is stored as yyyy-MM-dd text.
                        cmd.CommandText = "UPDATE tbl_Entry SET " _
         & "Notes=@notes, " _
         & "Date=@date, " _
         & "Odometer=@odometer, " _
         & "Vendor=@vendor, " _
         & "Amount=@amount, " _
         & "Custom1=@custom1, " _
         & "Custom2=@custom2 " _
         & "WHERE ID=@id"
                        cmd.Parameters.AddWithValue("@notes", tb_notes.Text)
                        cmd.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@odometer", num_odometer.Text)
                        cmd.Parameters.AddWithValue("@vendor", cb_vendor.Items.Item(cb_vendor.SelectedIndex).ToString)
                        cmd.Parameters.AddWithValue("@amount", tb_totalcost.Text)
                        cmd.Parameters.AddWithValue("@custom1", tb_num.Text)
                        cmd.Parameters.AddWithValue("@custom2", tb_cost.Text)
                        cmd.Parameters.AddWithValue("@id", Config.activeEditID)
                        cmd.ExecuteNonQuery()
                    End Using
                    trn.Commit()
                End Using
                cn.Close() 'NEVER FORGET TO CLOSE CONNECTION
                ' The odometer recompute reads tbl_Entry, so it has to follow the commit above to
                ' see the edited reading; opendatabase is then called on the main form.
                UpdateOdometer()
                Call frm_Main.opendatabase()
                Config.editvehicle = False
                Config.active_EntryType = "0"
                Me.Close()
            Else
                '---------------------------------------------------------------------
                '--------------------CREATE A NEW ENTRY SECTION-----------------------
                '---------------------------------------------------------------------
                Dim connection As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                Dim newID As Integer = 0
                ' A new ID is one more than the current largest ID, so 7 becomes 8. On an empty
                ' table MAX returns NULL, which gives ID 0.
                Dim query As String = "SELECT MAX(ID) FROM tbl_Entry"
                Dim scmd As New SQLiteCommand(query, connection)
                connection.Open()
                Dim reader As SQLiteDataReader = scmd.ExecuteReader()
                reader.Read()

                If reader.Item(0) Is DBNull.Value And Not reader.Item(0) Is "0" Then
                    newID = 0
                Else
                    newID = reader.Item(0) + 1
                End If

                reader.Close()
                connection.Close()

                ' The same connection is reopened for the insert, so reading the ID and inserting
                ' the row are separate steps rather than one transaction.
                connection.Open()
                Using trn As SQLiteTransaction = connection.BeginTransaction
                    Using cmd As SQLiteCommand = connection.CreateCommand
                        cmd.CommandText = "INSERT INTO tbl_Entry(ID, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) " _
                            & "VALUES(@id, @notes, @date, @odometer, @vehicle, @type, @vendor, @amount, @custom1, @custom2)"
                        cmd.Parameters.AddWithValue("@id", newID)
                        cmd.Parameters.AddWithValue("@notes", tb_notes.Text)
                        cmd.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@odometer", num_odometer.Text)
                        ' Vehicle and entry type come from the shared active_Vehicle and
                        ' active_EntryType values rather than from this form's controls.
                        cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                        cmd.Parameters.AddWithValue("@type", active_EntryType)
                        cmd.Parameters.AddWithValue("@vendor", cb_vendor.Items.Item(cb_vendor.SelectedIndex).ToString)
                        cmd.Parameters.AddWithValue("@amount", tb_totalcost.Text)
                        cmd.Parameters.AddWithValue("@custom1", tb_num.Text)
                        cmd.Parameters.AddWithValue("@custom2", tb_cost.Text)
                        cmd.ExecuteNonQuery()
                    End Using
                    trn.Commit()
                End Using
                connection.Close()
                ' As in the edit path, the odometer recompute must follow the committed insert.
                UpdateOdometer()
                Call frm_Main.opendatabase()
                Config.active_EntryType = "0"
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the vehicle name and reads its tank capacity into Label9. For a new entry it also
    ''' refills the vendor list and sets the odometer to the vehicle's current value; when editing,
    ''' both are left as they are.
    ''' </summary>
    Private Sub frm_NewFuel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQLiteCon As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim SQLiteCmd As SQLiteCommand
        Label11.Text = active_Vehicle
        Dim query As String = "SELECT Tank FROM tbl_Vehicles WHERE Name=@name"
        SQLiteCmd = New SQLiteCommand(query, SQLiteCon)
        SQLiteCmd.Parameters.AddWithValue("@name", active_Vehicle)
        SQLiteCon.Open()
        Dim reader As SQLiteDataReader = SQLiteCmd.ExecuteReader()
        reader.Read()
        Label9.Text = reader.Item(0).ToString()
        reader.Close()

        SQLiteCon.Close()

        ' Selecting the quarter-tank option raises its CheckedChanged handler whenever the state
        ' changes, so Label13 gets a value computed from the tank just read.
        RadioButton1.Checked = True

        If editvehicle = False Then
            Dim query2 As String = "SELECT * FROM tbl_Keyword WHERE Type='4'"
            SQLiteCmd = New SQLiteCommand(query2, SQLiteCon)
            SQLiteCon.Open()
            Dim vendorReader As SQLiteDataReader = SQLiteCmd.ExecuteReader()
            cb_vendor.Items.Clear()
            While (vendorReader.Read())
                ' Vendor names are taken from the second column of the keyword rows of type 4.
                cb_vendor.Items.Add(vendorReader.Item(1).ToString())
            End While
            vendorReader.Close()
            SQLiteCon.Close()

            Dim query3 As String = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@name"
            SQLiteCmd = New SQLiteCommand(query3, SQLiteCon)
            SQLiteCmd.Parameters.AddWithValue("@name", active_Vehicle)
            SQLiteCon.Open()
            Dim odometerReader As SQLiteDataReader = SQLiteCmd.ExecuteReader()
            odometerReader.Read()
            num_odometer.Value = odometerReader.Item(0)
            odometerReader.Close()

            SQLiteCon.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the box numeric: non-numeric text is cleared and an empty box becomes "0", so "abc"
    ''' goes to "" and then "0". Each assignment raises this handler again, which stops once the
    ''' text is "0".
    ''' </summary>
    Private Sub tb_num_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_num.TextChanged
        If IsNumeric(tb_num.Text) = False Then
            tb_num.Text = ""
        End If
        If tb_num.Text = "" Then
            tb_num.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Applies the same numeric rule to the unit cost.
    ''' </summary>
    Private Sub tb_cost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_cost.TextChanged
        If IsNumeric(tb_cost.Text) = False Then
            tb_cost.Text = ""
        End If

        If tb_cost.Text = "" Then
            tb_cost.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Applies the same numeric rule to the total cost.
    ''' </summary>
    Private Sub tb_totalcost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_totalcost.TextChanged
        If IsNumeric(tb_totalcost.Text) = False Then
            tb_totalcost.Text = ""
        End If
        If tb_totalcost.Text = "" Then
            tb_totalcost.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Asks which value to derive and computes it from the other two, rounded to four decimals. Yes
    ''' gives quantity = total / unit cost, No gives unit cost = total / quantity, and Retry gives
    ''' total = quantity * unit cost. With a total of 60 and a unit cost of 1.5, Yes gives 40.0000.
    ''' A zero divisor throws and is caught, leaving the box unchanged, and any other dialog result
    ''' changes nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim numlitre As Decimal = 0
        Dim costperlitre As Decimal = 0
        Dim totalcost As Decimal = 0

        ' The three boxes are converted to Decimal before the dialog opens; their TextChanged
        ' handlers are what keep this conversion working.
        numlitre = tb_num.Text
        costperlitre = tb_cost.Text
        totalcost = tb_totalcost.Text

        Dim dres As System.Windows.Forms.DialogResult = New System.Windows.Forms.DialogResult()
        Dim calcChoice As New frm_SelectCalcResult
        dres = calcChoice.ShowDialog
        If dres = System.Windows.Forms.DialogResult.Yes Then
            Try
                tb_num.Text = FormatNumber((totalcost) / (costperlitre), 4)
            Catch ex As Exception

            End Try
        ElseIf dres = System.Windows.Forms.DialogResult.No Then
            Try
                tb_cost.Text = FormatNumber((totalcost) / (numlitre), 4)
            Catch

            End Try
        ElseIf dres = System.Windows.Forms.DialogResult.Retry Then
            Try
                tb_totalcost.Text = FormatNumber((numlitre * costperlitre), 4)
            Catch ex As Exception

            End Try
        End If
    End Sub


End Class
End Namespace
