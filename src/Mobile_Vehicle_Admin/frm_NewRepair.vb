' Records a repair or service entry for the active vehicle in the SQLite table tbl_Entry. When
' editvehicle is True, it updates the row whose ID is activeEditID; otherwise it inserts a new
' row. After either write, UpdateOdometer finds the largest odometer reading among the vehicle's
' entries and keeps it in od, and ExecuteOdometer copies od into tbl_Vehicles.Current_Odometer, so
' the two must run in that order. Loading the form for a new entry fills the description list from
' tbl_Keyword and seeds the odometer from the vehicle's stored reading. Saving refreshes frm_Main,
' resets active_EntryType to "0" and closes the form.
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Public Class frm_NewRepair

    ''' <summary>
    ''' Holds, as text, the highest reading UpdateOdometer found, and ExecuteOdometer writes it out,
    ''' so the value only means something once UpdateOdometer has run.
    ''' </summary>
    Private od As String = ""

    Public Sub UpdateOdometer()
        Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim sql As String = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name"
        Dim cmd As New SQLiteCommand(sql, cn)
        cmd.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
        cn.Open()
        Dim dr As SQLiteDataReader
        dr = cmd.ExecuteReader
        ' These text boxes are never shown and only hold strings. Each comparison converts both to
        ' Int32, so for readings 1200, 950 and 1500 the highest ends as 1500, and a vehicle with
        ' no entries leaves "0".
        Dim tb_value As New TextBox
        Dim tb_highest As New TextBox
        tb_value.Text = "0"
        tb_highest.Text = "0"
        While dr.Read
            tb_value.Text = dr.Item(0).ToString
            ' The comparison is strict, so a tie keeps the value already stored, which is the same
            ' text anyway.
            If Convert.ToInt32(tb_value.Text) > Convert.ToInt32(tb_highest.Text) Then
                tb_highest.Text = dr.Item(0).ToString
            End If
        End While
        od = tb_highest.Text
        dr.Close()
        cn.Close()

        ' Callers only call UpdateOdometer, and the database write follows from here.
        ExecuteOdometer()
    End Sub
    Public Sub ExecuteOdometer()
        Dim SQLiteConn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        SQLiteConn.Open()
        Using SQLTranx As SQLiteTransaction = SQLiteConn.BeginTransaction
            Using SqliteCmd As SQLiteCommand = SQLiteConn.CreateCommand
                SqliteCmd.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@Current_Odometer WHERE Name=@Name"
                SqliteCmd.Parameters.AddWithValue("@Current_Odometer", Me.od)
                SqliteCmd.Parameters.AddWithValue("@Name", active_Vehicle)
                SqliteCmd.ExecuteNonQuery()
            End Using
            SQLTranx.Commit()
        End Using
        SQLiteConn.Close()
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' SelectedItem is Nothing until a description is chosen, so saving is blocked until then.
        If cb_description.SelectedItem = Nothing Then
            MessageBox.Show("You must select a description", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else

            If editvehicle = True Then
                'UPDATE
                Dim SQLiteConn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                SQLiteConn.Open()
                Using SQLTranx As SQLiteTransaction = SQLiteConn.BeginTransaction
                    Using SqliteCmd As SQLiteCommand = SQLiteConn.CreateCommand

                        SqliteCmd.CommandText = "UPDATE tbl_Entry SET Name=@Name, Notes=@Notes, Date=@Date, Odometer=@Odometer, Vendor=@Vendor, Amount=@Amount WHERE ID=@ID"
                        ' The item at SelectedIndex is the selected description, stored as its
                        ' text.
                        SqliteCmd.Parameters.AddWithValue("@Name", cb_description.Items(cb_description.SelectedIndex).ToString)
                        SqliteCmd.Parameters.AddWithValue("@Notes", tb_notes.Text)
                        ' The yyyy-MM-dd format keeps the year first and pads months and days to
                        ' two digits, so sorting the text also sorts by date.
                        SqliteCmd.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        SqliteCmd.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                        SqliteCmd.Parameters.AddWithValue("@Vendor", tb_vendor.Text)
                        SqliteCmd.Parameters.AddWithValue("@Amount", tb_amount.Text)
                        ' The row is matched only by activeEditID; its Vehicle_Name and Type stay
                        ' as they were.
                        SqliteCmd.Parameters.AddWithValue("@ID", activeEditID)
                        SqliteCmd.ExecuteNonQuery()
                    End Using
                    SQLTranx.Commit()
                End Using
                SQLiteConn.Close()
                ' Because the maximum is taken over all of the vehicle's entries, lowering one
                ' entry's reading only lowers the current odometer if no other entry is higher.
                UpdateOdometer()
                frm_Main.opendatabase()
                editvehicle = False
                active_EntryType = "0"
                Me.Close()
            Else
                'DATABASE CONNECTION
                Using SQLiteConn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)

                    'GETTING LAST ID
                    Dim newID As Integer = 0
                    Dim cmd As SQLiteCommand
                    ' The new ID is one more than the current maximum, so a largest ID of 41 gives
                    ' 42.
                    Dim sql As String = "SELECT MAX(ID) FROM tbl_Entry"
                    cmd = New SQLiteCommand(sql, SQLiteConn)
                    SQLiteConn.Open()
                    Dim dr As SQLiteDataReader
                    dr = cmd.ExecuteReader
                    dr.Read()
                    If dr(0) Is DBNull.Value And Not (dr(0) Is "0") Then
                        newID = 0
                    Else
                        newID = dr(0) + 1
                    End If
                    dr.Close()
                    SQLiteConn.Close()

                    'INSERTING
                    SQLiteConn.Open()
                    Using SQLTranx As SQLiteTransaction = SQLiteConn.BeginTransaction
                        Using SqliteCmd As SQLiteCommand = SQLiteConn.CreateCommand

                            ' newID is joined into the SQL text as a number, while every other
                            ' value goes in as a parameter.
                            SqliteCmd.CommandText = "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount) VALUES(" & newID & ",@Name,@Notes,@Date,@Odometer,@Vehicle_Name,@Type,@Vendor,@Amount)"
                            SqliteCmd.Parameters.AddWithValue("@Name", cb_description.Items(cb_description.SelectedIndex).ToString)
                            SqliteCmd.Parameters.AddWithValue("@Notes", tb_notes.Text)
                            SqliteCmd.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                            SqliteCmd.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                            SqliteCmd.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                            ' The entry type comes from active_EntryType, which is reset to "0"
                            ' once the form closes.
                            SqliteCmd.Parameters.AddWithValue("@Type", active_EntryType)
                            SqliteCmd.Parameters.AddWithValue("@Vendor", tb_vendor.Text)
                            SqliteCmd.Parameters.AddWithValue("@Amount", tb_amount.Text)
                            SqliteCmd.ExecuteNonQuery()
                        End Using
                        SQLTranx.Commit()
                    End Using
                    SQLiteConn.Close()
                End Using
                ' This runs after the Using block, once the insert has been committed and its
                ' connection released.
                UpdateOdometer()
                frm_Main.opendatabase()
                active_EntryType = "0"
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
        ' Close does not end this handler, so the two resets after it still run.
        active_EntryType = "0"
        editvehicle = False
    End Sub

    Private Sub frm_NewRepair_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In edit mode nothing is queried here, so the description list and odometer are neither
        ' reloaded nor reset.
        If editvehicle = False Then
            Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ' Only keywords of type 2 are listed, and the second column of each row is taken as
            ' the description text.
            Dim sql As String = "SELECT * FROM tbl_Keyword WHERE Type='2'"
            Dim cmd As New SQLiteCommand(sql, cn)
            cn.Open()
            Dim dr As SQLiteDataReader
            dr = cmd.ExecuteReader
            cb_description.Items.Clear()
            While dr.Read
                cb_description.Items.Add(dr.Item(1).ToString)
            End While
            dr.Close()
            cn.Close()

            sql = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@Name"
            cmd = New SQLiteCommand(sql, cn)
            cmd.Parameters.AddWithValue("@Name", active_Vehicle)
            cn.Open()
            dr = cmd.ExecuteReader
            dr.Read()
            ' The first row's Current_Odometer goes straight into the numeric control; the result
            ' of Read is not checked.
            num_odometer.Value = dr.Item(0)
            dr.Close()
            cn.Close()
        End If
    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim oFrm As New frm_Vendors
        Dim result As DialogResult = Nothing
        ' ShowDialog waits until the vendors form closes, and only an OK result leads to the
        ' reload.
        result = oFrm.ShowDialog
        If result = DialogResult.OK Then
            ' Rerunning Load refreshes the keyword list and also resets the odometer to the stored
            ' current reading, so the odometer and description chosen so far are put back afterwards.
            Dim odometer As Decimal = num_odometer.Value, description As Object = cb_description.SelectedItem
            frm_NewRepair_Load(sender, e)
            num_odometer.Value = odometer
            cb_description.SelectedItem = description
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' The calculator is started through the shell, and any exception is ignored.
            Process.Start("calc")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tb_amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_amount.TextChanged
        ' Each assignment to Text raises this handler again, and it settles once the text is
        ' numeric. For example, "12a" becomes "" and then "0", and clearing the box also leaves
        ' "0".
        If Not IsNumeric(tb_amount.Text) Then
            tb_amount.Text = ""
        End If
        If tb_amount.Text = "" Then
            tb_amount.Text = "0"
        End If
    End Sub
End Class
End Namespace
