' Adds a vehicle or edits the selected one by writing this form's fields to the tbl_Vehicles table
' of a password-protected SQLite file. The shared editvehicle flag decides whether the OK handler
' runs an UPDATE or an INSERT. The Load handler captures the name the form opened with, so a
' rename can also be carried into tbl_Entry rows. Each save runs in one transaction, then the main
' form reloads its options, database and entries before this form closes. Cancel and both save
' paths clear editvehicle, so the next opening starts as an add.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin
Public Class frm_NewVehicle
    ''' <summary>
    ''' Holds the text tb_name had when the form loaded, which is empty for a new vehicle. Comparing
    ''' it with the final name decides whether entry rows must be renamed.
    ''' </summary>
    Dim vehiclestring As String = ""

    Private Sub bt_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancel.Click
        Me.Close()
        ' editvehicle is not a member of this form, so resetting it after Close still takes effect
        ' for the next opening.
        editvehicle = False
    End Sub

    Private Sub bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_ok.Click

        ' An empty name stops the save before any database work. A name made only of spaces passes
        ' this check.
        If tb_name.Text = "" Then
            MessageBox.Show("The 'vehicle name' field is empty!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If editvehicle = True Then

            'update existing vehicle database entry

            Dim type As String = ""
            Dim selectedtype As Integer

            ' If none of the three buttons is checked, type stays empty and is stored that way.
            If rb_car.Checked = True Then
                type = rb_car.Text
                selectedtype = 0
            ElseIf rb_truck.Checked = True Then
                type = rb_truck.Text
                selectedtype = 1
            ElseIf rb_motorcycle.Checked = True Then
                type = rb_motorcycle.Text
                selectedtype = 2
            End If

            ' The connection string is built from the shared file path and password. Using
            ' disposes the connection even when a command throws.
            Using CN As SQLiteConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
                CN.Open()

                ' If an exception escapes before Commit, disposing the uncommitted transaction
                ' rolls back both updates, so the vehicle row and its entries are never renamed
                ' separately.
                Using transaction As SQLiteTransaction = CN.BeginTransaction
                    Using command As SQLiteCommand = CN.CreateCommand
                        ' The old name is the only selector, so every tbl_Vehicles row carrying
                        ' that name receives these values.
                        command.CommandText = "UPDATE tbl_Vehicles SET Vehicle_Type=@type, Name=@name, Year=@year, Current_Odometer=@odometer, Tank=@tank, License_plate=@licenseplate, V_ID=@vid, Picture=@picture, Agent_name=@agentname, Agent_phone=@agentphone, Policy_number=@policynumber, Coverage_details=@coveragedetails, Expiration_date=@expirationdate, Dealer_name=@dealername, Phone=@phone, Address=@address, Notes=@notes WHERE Name=@oldname"
                        command.Parameters.AddWithValue("@type", type)
                        command.Parameters.AddWithValue("@name", tb_name.Text)
                        ' Year and odometer are stored as the text form of the numeric controls'
                        ' values.
                        command.Parameters.AddWithValue("@year", num_year.Value.ToString)
                        command.Parameters.AddWithValue("@odometer", num_odometer.Value.ToString)
                        command.Parameters.AddWithValue("@tank", tb_tank.Text)
                        command.Parameters.AddWithValue("@licenseplate", tb_licenseplate.Text)
                        command.Parameters.AddWithValue("@vid", tb_ID.Text)
                        command.Parameters.AddWithValue("@picture", tb_picture.Text)
                        command.Parameters.AddWithValue("@agentname", tb_agentname.Text)
                        command.Parameters.AddWithValue("@agentphone", tb_agentphone.Text)
                        command.Parameters.AddWithValue("@policynumber", tb_policynumber.Text)
                        command.Parameters.AddWithValue("@coveragedetails", tb_coveragedetails.Text)
                        ' Only the date part is kept, written as year-month-day with hyphens, so
                        ' stored values sort as text in date order.
                        command.Parameters.AddWithValue("@expirationdate", DateTimePicker1.Value.Date.ToString("yyyy-MM-dd"))
                        command.Parameters.AddWithValue("@dealername", tb_dealername.Text)
                        command.Parameters.AddWithValue("@phone", tb_phone.Text)
                        command.Parameters.AddWithValue("@address", tb_address.Text)
                        command.Parameters.AddWithValue("@notes", tb_notes.Text)
                        ' The row to change is taken from the main form's combo box by its
                        ' selected index, which must point at an item or the lookup throws.
                        command.Parameters.AddWithValue("@oldname", frm_Main.ToolStripComboBox1.Items(frm_Main.ToolStripComboBox1.SelectedIndex).ToString)
                        command.ExecuteNonQuery()

                        ' Entries are renamed only when the name changed, and they are matched on
                        ' the name captured at load.
                        If vehiclestring <> tb_name.Text Then
                            ' Clearing drops the seventeen-plus-one parameters of the first
                            ' statement, so the reused command binds only the two names.
                            command.Parameters.Clear()
                            command.CommandText = "UPDATE tbl_Entry SET Vehicle_Name=@newname WHERE Vehicle_Name=@oldname"
                            command.Parameters.AddWithValue("@newname", tb_name.Text)
                            command.Parameters.AddWithValue("@oldname", vehiclestring)
                            command.ExecuteNonQuery()
                        End If

                    End Using
                    ' Commit runs after the command is disposed but while the transaction is still
                    ' open.
                    transaction.Commit()
                End Using
                CN.Close()
            End Using

            ' The main form is refreshed only after the commit, so its reload reads the saved
            ' rows.
            frm_Main.getOptions()
            frm_Main.opendatabase()
            frm_Main.ReadEntry()

            editvehicle = False
            Me.Close()
        Else

            'create new vehicle database entry

            editvehicle = False

            Dim type As String = ""
            Dim selectedtype As Integer

            If rb_car.Checked = True Then
                type = rb_car.Text
                selectedtype = 0
            ElseIf rb_truck.Checked = True Then
                type = rb_truck.Text
                selectedtype = 1
            ElseIf rb_motorcycle.Checked = True Then
                type = rb_motorcycle.Text
                selectedtype = 2
            End If

            Using CN As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
                CN.Open()

                Using transaction As SQLiteTransaction = CN.BeginTransaction
                    Using command As SQLiteCommand = CN.CreateCommand
                        ' This uses the same columns and parameter names as the update branch, so
                        ' a field added to one statement needs adding to the other.
                        command.CommandText = "INSERT INTO tbl_Vehicles(Vehicle_Type, Name, Year, Current_Odometer, Tank, License_plate, V_ID, Picture, Agent_name, Agent_phone, Policy_number, Coverage_details, Expiration_date, Dealer_name, Phone, Address, Notes) VALUES(@type, @name, @year, @odometer, @tank, @licenseplate, @vid, @picture, @agentname, @agentphone, @policynumber, @coveragedetails, @expirationdate, @dealername, @phone, @address, @notes)"
                        command.Parameters.AddWithValue("@type", type)
                        command.Parameters.AddWithValue("@name", tb_name.Text)
                        ' CStr and ToString both format the Decimal with the current culture, so
                        ' both branches store the same text.
                        command.Parameters.AddWithValue("@year", CStr(num_year.Value))
                        command.Parameters.AddWithValue("@odometer", num_odometer.Value.ToString)
                        command.Parameters.AddWithValue("@tank", tb_tank.Text)
                        command.Parameters.AddWithValue("@licenseplate", tb_licenseplate.Text)
                        command.Parameters.AddWithValue("@vid", tb_ID.Text)
                        command.Parameters.AddWithValue("@picture", tb_picture.Text)
                        command.Parameters.AddWithValue("@agentname", tb_agentname.Text)
                        command.Parameters.AddWithValue("@agentphone", tb_agentphone.Text)
                        command.Parameters.AddWithValue("@policynumber", tb_policynumber.Text)
                        command.Parameters.AddWithValue("@coveragedetails", tb_coveragedetails.Text)
                        command.Parameters.AddWithValue("@expirationdate", DateTimePicker1.Value.Date.ToString("yyyy-MM-dd"))
                        command.Parameters.AddWithValue("@dealername", tb_dealername.Text)
                        command.Parameters.AddWithValue("@phone", tb_phone.Text)
                        command.Parameters.AddWithValue("@address", tb_address.Text)
                        command.Parameters.AddWithValue("@notes", tb_notes.Text)
                        command.ExecuteNonQuery()
                    End Using

                    transaction.Commit()
                End Using

                CN.Close()
            End Using

            'set the current vehicle
            lastActive_Vehicle = tb_name.Text

            ' The main form reloads after lastActive_Vehicle has been set to the new name.
            frm_Main.getOptions()
            frm_Main.opendatabase()
            frm_Main.ReadEntry()

            Me.Close()
        End If


    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click

        'show a file browser so the user can select the picture

        Dim fg As New OpenFileDialog
        ' Each picture format is offered as its own filter entry.
        fg.Filter = "JPEG (*.jpg,*.jpeg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|PNG (*.png)|*.png|TIFF (*.tiff)|*.tiff"
        Dim result As DialogResult = fg.ShowDialog
        If result = DialogResult.OK Then
            ' Only the chosen file's path is stored, not the image itself.
            tb_picture.Text = fg.FileName
        End If

    End Sub

    ''' <summary>
    ''' Fields set before the form is shown are already in place when Load runs, so the captured
    ''' name is the value from before any edit.
    ''' </summary>
    Private Sub frm_NewVehicle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        vehiclestring = Me.tb_name.Text 'take the current value, since it could change
        ' Only an edit opens with a name filled in. An edit closed by the window's close box leaves
        ' editvehicle set, and a new vehicle must not then be saved over the selected one.
        If vehiclestring = "" Then editvehicle = False

    End Sub

    ''' <summary>
    ''' Non-numeric text is wiped and then replaced with 0. For example, typing "a" yields "0". Each
    ''' Text assignment raises TextChanged again, and the chain stops once the value is "0".
    ''' IsNumeric accepts signs and decimal points, so "-2.5" stays.
    ''' </summary>
    Private Sub tb_tank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_tank.TextChanged

        'allow only numbers
        If Not IsNumeric(Me.tb_tank.Text) Then
            Me.tb_tank.Text = ""
        End If

        'if text field is empty, fill with zero
        If Me.tb_tank.Text = "" Then
            Me.tb_tank.Text = "0"
        End If

    End Sub
End Class
End Namespace
