' Records one expense entry for the active vehicle in the SQLite database, either by updating the
' existing row named by activeEditID (when editvehicle is set) or by inserting a new row whose ID
' is one above the current largest. After either save, UpdateOdometer finds the highest odometer
' reading among that vehicle's entries and keeps it in od, and ExecuteOdometer then writes od to
' the vehicle's Current_Odometer. The form relies on shared values set elsewhere (filepath,
' CNpwInformation, active_Vehicle, editvehicle, activeEditID, active_EntryType). It resets
' editvehicle and active_EntryType when it closes through OK or Cancel.
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Public Class frm_NewExpense
    ''' <summary>
    ''' Holds the highest odometer reading as text. It is set by UpdateOdometer and read by
    ''' ExecuteOdometer, so it is only meaningful after UpdateOdometer has run.
    ''' </summary>
    Dim od As String = ""
    ''' <summary>
    ''' Scans every odometer value stored for active_Vehicle and keeps the largest. For example,
    ''' readings 1200, 900 and 1500 leave 1500. With no entries the result stays "0".
    ''' </summary>
    Sub UpdateOdometer()
        Dim MyConnection As SQLiteConnection
        MyConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim MyDataReader As SQLiteDataReader
        Dim SQLcmd As String
        SQLcmd = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name"
        Dim myCommand As New SQLiteCommand(SQLcmd, MyConnection)
        myCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
        MyConnection.Open()
        MyDataReader = myCommand.ExecuteReader()
        ' These TextBoxes are never shown. They only hold the current and highest readings as
        ' strings.
        Dim tb_value As New TextBox
        Dim tb_highest As New TextBox
        tb_value.Text = "0"
        tb_highest.Text = "0"
        Do While MyDataReader.Read()
            tb_value.Text = MyDataReader(0).ToString()
            ' The values are compared as integers rather than strings, so "900" does not beat
            ' "1500". A value that cannot convert to Int32 makes Convert throw.
            If Convert.ToInt32(tb_value.Text) > Convert.ToInt32(tb_highest.Text) Then
                tb_highest.Text = MyDataReader(0).ToString()
            End If
        Loop
        od = tb_highest.Text
        MyDataReader.Close()
        MyConnection.Close()
        ' This must run after od is assigned, because ExecuteOdometer writes whatever od holds.
        ExecuteOdometer()
    End Sub
    ''' <summary>
    ''' Writes od into the tbl_Vehicles row whose Name matches active_Vehicle, inside a transaction.
    ''' If no row matches, nothing changes.
    ''' </summary>
    Sub ExecuteOdometer()
        Dim cn As SQLiteConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        cn.Open()
        Using SQLTran As SQLiteTransaction = cn.BeginTransaction
            Using cmd As SQLiteCommand = cn.CreateCommand
                cmd.CommandText = ("UPDATE tbl_Vehicles SET Current_Odometer=@Current_Odometer WHERE Name=@Name")
                cmd.Parameters.AddWithValue("@Current_Odometer", od)
                cmd.Parameters.AddWithValue("@Name", active_Vehicle)
                cmd.ExecuteNonQuery()
            End Using
            SQLTran.Commit()
        End Using
        cn.Close()
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A description is required before anything is written.
        If cb_description.SelectedItem = Nothing Then
            MessageBox.Show("You must select a description", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If editvehicle = True Then
                Dim cn As SQLiteConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                cn.Open()
                Using SQLTran As SQLiteTransaction = cn.BeginTransaction
                    Using cmd As SQLiteCommand = cn.CreateCommand
                        ' Edit mode rewrites the user-editable fields only. Vehicle_Name and Type
                        ' keep their stored values.
                        cmd.CommandText = ("UPDATE tbl_Entry SET Name=@Name, Notes=@Notes, Date=@Date, Odometer=@Odometer, Vendor=@Vendor, Amount=@Amount WHERE ID=@ID")
                        cmd.Parameters.AddWithValue("@Name", cb_description.Items(cb_description.SelectedIndex).ToString)
                        cmd.Parameters.AddWithValue("@Notes", tb_notes.Text)
                        ' Dates are stored as year-month-day text, which sorts chronologically
                        ' when compared as text.
                        cmd.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                        cmd.Parameters.AddWithValue("@Vendor", tb_vendor.Text)
                        cmd.Parameters.AddWithValue("@Amount", tb_amount.Text)
                        cmd.Parameters.AddWithValue("@ID", activeEditID)
                        cmd.ExecuteNonQuery()
                    End Using
                    SQLTran.Commit()
                End Using
                cn.Close()
                ' UPDATE ODOMETER NUM'
                UpdateOdometer()
                frm_Main.opendatabase()
                ' Resetting these shared flags means the next time the form opens it starts in add
                ' mode.
                editvehicle = False
                active_EntryType = "0"
                Me.Close()
            Else
                Using cn As SQLiteConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                    Dim SQLcmd As String
                    Dim newID As Integer = 0
                    Dim myCommand As SQLiteCommand
                    ' On an empty table MAX returns NULL and the new ID starts at 0. Otherwise it
                    ' is one above the largest, so a maximum of 41 gives 42.
                    SQLcmd = "SELECT MAX(ID) FROM tbl_Entry"
                    myCommand = New SQLiteCommand(SQLcmd, cn)
                    cn.Open()
                    Dim MyDataReader = myCommand.ExecuteReader
                    MyDataReader.Read()
                    If MyDataReader(0) Is DBNull.Value And MyDataReader(0) IsNot "0" Then
                        newID = 0
                    Else
                        newID = MyDataReader(0) + 1
                    End If
                    MyDataReader.Close()
                    cn.Close()
                    cn.Open()
                    Using SQLTran As SQLiteTransaction = cn.BeginTransaction
                        Using cmd As SQLiteCommand = cn.CreateCommand
                            cmd.CommandText = ("INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount) VALUES(" & newID & ",@Name,@Notes,@Date,@Odometer,@Vehicle_Name,@Type,@Vendor,@Amount)")
                            cmd.Parameters.AddWithValue("@Name", cb_description.Items(cb_description.SelectedIndex).ToString)
                            cmd.Parameters.AddWithValue("@Notes", tb_notes.Text)
                            cmd.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                            cmd.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                            ' The entry type comes from the shared active_EntryType, which the
                            ' caller sets before opening the form.
                            cmd.Parameters.AddWithValue("@Type", active_EntryType)
                            cmd.Parameters.AddWithValue("@Vendor", tb_vendor.Text)
                            cmd.Parameters.AddWithValue("@Amount", tb_amount.Text)
                            cmd.ExecuteNonQuery()
                        End Using
                        SQLTran.Commit()
                    End Using
                    cn.Close()
                End Using
                ' UPDATE ODOMETER NUM'
                UpdateOdometer()
                frm_Main.opendatabase()
                active_EntryType = "0"
                Me.Close()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Cancel writes nothing but still resets the shared mode values, just as OK does.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
        active_EntryType = "0"
        editvehicle = False
    End Sub
    ''' <summary>
    ''' In add mode the load fills the description list and presets the odometer. In edit mode it
    ''' loads nothing here.
    ''' </summary>
    Private Sub frm_NewExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If editvehicle = False Then
            Dim MyConnection As SQLiteConnection
            MyConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            Dim MyDataReader As SQLiteDataReader
            Dim SQLcmd As String
            ' Only keyword rows of Type '3' are offered, and the second column supplies the text
            ' shown.
            SQLcmd = "SELECT * FROM tbl_Keyword WHERE Type='3'"
            Dim myCommand As New SQLiteCommand(SQLcmd, MyConnection)
            MyConnection.Open()
            MyDataReader = myCommand.ExecuteReader()
            cb_description.Items.Clear()
            Do While MyDataReader.Read()
                cb_description.Items.Add(MyDataReader(1).ToString())
            Loop
            MyDataReader.Close()
            MyConnection.Close()
            SQLcmd = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@Name"
            myCommand = New SQLiteCommand(SQLcmd, MyConnection)
            myCommand.Parameters.AddWithValue("@Name", active_Vehicle)
            MyConnection.Open()
            MyDataReader = myCommand.ExecuteReader()
            MyDataReader.Read()
            ' The odometer starts at the vehicle's stored current reading, so the user only has to
            ' adjust it upward.
            num_odometer.Value = MyDataReader(0)
            MyDataReader.Close()
            MyConnection.Close()
        End If
    End Sub
    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim frm As New frm_Vendors()
        Dim result As New DialogResult
        ' The vendors dialog is modal, so the reload below runs only after it closes.
        result = frm.ShowDialog()
        If result = DialogResult.OK Then
            ' This refreshes the description list after the vendors dialog returns OK. In edit
            ' mode the load does nothing. The odometer and description chosen so far are put back
            ' afterwards.
            Dim odometer As Decimal = num_odometer.Value, description As Object = cb_description.SelectedItem
            frm_NewExpense_Load(sender, e)
            num_odometer.Value = odometer
            cb_description.SelectedItem = description
        End If
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Opens the system calculator. If the process cannot start, the exception is swallowed
            ' and the button does nothing.
            System.Diagnostics.Process.Start("calc")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the amount numeric. Text such as "12a" is cleared and then replaced with "0". Each
    ''' assignment raises TextChanged again, but the second pass sees "0", which is numeric, so it
    ''' stops.
    ''' </summary>
    Private Sub tb_amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_amount.TextChanged
        If Not IsNumeric(tb_amount.Text) Then
            tb_amount.Text = ""
        End If
        If tb_amount.Text = "" Then
            tb_amount.Text = "0"
        End If
    End Sub
End Class
End Namespace
