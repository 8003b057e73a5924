' Adds or edits one vehicle row in the SQLite database, depending on the shared editvehicle flag
' that the calling code sets before showing the form. On load the form records the name shown in
' tb_name; the save handler compares it with the edited name, and if they differ it renames that
' vehicle's rows in tbl_Entry inside the same transaction. Both the insert and the update paths
' then refresh frm_Main by calling getOptions, opendatabase and ReadEntry, in that order, before
' closing. The tank field turns any non-numeric text into "0" as it is typed.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin_PPC
Partial Public Class frm_NewVehicle

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Holds tb_name's text as it was when the form loaded, so the save handler can tell whether
    ''' the vehicle was renamed.
    ''' </summary>
    Private oldVehicleName As String = ""
    ''' <summary>
    ''' Cancel closes without saving and clears editvehicle, so the next time the form opens it
    ''' starts in insert mode.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        editvehicle = False
    End Sub
    ''' <summary>
    ''' Save handler: rejects an exactly empty name only, so a name made of spaces is accepted.
    ''' Otherwise it updates or inserts depending on editvehicle.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click


        If tb_name.Text = "" Then 'no name
            Windows.Forms.MessageBox.Show("The 'vehicle name' field is empty!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Else 'not with no name

            If editvehicle = True Then 'update
                Dim vehicletype As String = ""
                Dim vehicletypeInt As Integer
                ' If no radio button is checked, vehicletype stays "" and an empty type is
                ' written.
                If rb_car.Checked = True Then
                    vehicletype = rb_car.Text
                    vehicletypeInt = 0
                ElseIf rb_truck.Checked = True Then
                    vehicletype = rb_truck.Text
                    vehicletypeInt = 1
                ElseIf rb_motorcycle.Checked = True Then
                    vehicletype = rb_motorcycle.Text
                    vehicletypeInt = 2
                End If
                'UPDATING
                Using connection = New SQLiteConnection(String.Format("Data Source={0};Password={1}", filepath, CNpwInformation))
                    connection.Open()

                    ' Both UPDATE statements below sit in one transaction. If either throws, the
                    ' Using block disposes the transaction without committing, so the vehicle row
                    ' and its entries are never left half-renamed.
                    Using transaction = connection.BeginTransaction()

                        Using command = connection.CreateCommand()

                            ' The row is matched by Name, not by an id, so every row carrying the
                            ' old name is overwritten.
                            command.CommandText = "UPDATE tbl_Vehicles SET Vehicle_Type=@type, Name=@name, Year=@year, Current_Odometer=@odometer, Tank=@tank, License_plate=@plate, V_ID=@vid, Picture=@picture, Agent_name=@agentname, Agent_phone=@agentphone, Policy_number=@policy, Coverage_details=@coverage, Expiration_date=@expiration, Dealer_name=@dealer, Phone=@phone, Address=@address, Notes=@notes WHERE Name=@oldname"
                            command.Parameters.AddWithValue("@type", vehicletype)
                            command.Parameters.AddWithValue("@name", tb_name.Text)
                            ' The year is stored as text; a control value of 2005 becomes "2005".
                            command.Parameters.AddWithValue("@year", num_year.Value.ToString)
                            ' The odometer comes from the control's Text rather than its Value, so
                            ' it is stored exactly as displayed.
                            command.Parameters.AddWithValue("@odometer", num_odometer.Text)
                            command.Parameters.AddWithValue("@tank", tb_tank.Text)
                            command.Parameters.AddWithValue("@plate", tb_licenseplate.Text)
                            command.Parameters.AddWithValue("@vid", tb_ID.Text)
                            command.Parameters.AddWithValue("@picture", tb_picture.Text)
                            command.Parameters.AddWithValue("@agentname", tb_agentname.Text)
                            command.Parameters.AddWithValue("@agentphone", tb_agentphone.Text)
                            command.Parameters.AddWithValue("@policy", tb_policynumber.Text)
                            command.Parameters.AddWithValue("@coverage", tb_coveragedetails.Text)
                            ' Only the date part is kept, written as yyyy-MM-dd text; the time of
                            ' day is dropped.
                            command.Parameters.AddWithValue("@expiration", DateTimePicker1.Value.Date.ToString("yyyy-MM-dd"))
                            command.Parameters.AddWithValue("@dealer", tb_dealername.Text)
                            command.Parameters.AddWithValue("@phone", tb_phone.Text)
                            command.Parameters.AddWithValue("@address", tb_address.Text)
                            command.Parameters.AddWithValue("@notes", tb_notes.Text)
                            ' This needs an item selected in frm_Main's combo box, because
                            ' SelectedIndex is used directly as an index into Items.
                            command.Parameters.AddWithValue("@oldname", frm_Main.ToolStripComboBox1.Items(frm_Main.ToolStripComboBox1.SelectedIndex).ToString) 'had to hack this a bit. otherwise it changes the main toolstripcombobox1index and ignores variable
                            command.ExecuteNonQuery()
                            ' The row is located by the combo item but the rename check uses
                            ' oldVehicleName; both must hold the same old name for log entries to
                            ' follow the vehicle.
                            If (oldVehicleName <> tb_name.Text) Then 'name was changed so update name everywhere
                                ' The command is reused for a second statement, so the old
                                ' parameters are cleared before @name and @oldname are added again
                                ' with new values.
                                command.Parameters.Clear()
                                command.CommandText = "UPDATE tbl_Entry SET Vehicle_Name=@name WHERE Vehicle_Name=@oldname"
                                command.Parameters.AddWithValue("@name", tb_name.Text)
                                command.Parameters.AddWithValue("@oldname", oldVehicleName)
                                command.ExecuteNonQuery()
                            End If


                        End Using

                        ' Committing here makes both updates visible together; frm_Main is
                        ' refreshed only after the connection has closed.
                        transaction.Commit()

                    End Using

                    connection.Close()
                End Using
                ' frm_Main reloads its options, then reopens the database and rereads entries, so
                ' its combo box shows the new or renamed vehicle.
                frm_Main.getOptions()
                frm_Main.opendatabase()

                frm_Main.ReadEntry()

                ' The flag is reset before closing so the form's next use defaults to inserting.
                editvehicle = False
                Me.Close()
            Else
                ' The flag is cleared at the start of the insert path, so it is already false when
                ' frm_Main refreshes.
                editvehicle = False
                Dim vehicletype As String = ""
                Dim vehicletypeInt As Integer
                If rb_car.Checked = True Then
                    vehicletype = rb_car.Text
                    vehicletypeInt = 0
                ElseIf rb_truck.Checked = True Then
                    vehicletype = rb_truck.Text
                    vehicletypeInt = 1
                ElseIf rb_motorcycle.Checked = True Then
                    vehicletype = rb_motorcycle.Text
                    vehicletypeInt = 2
                End If
                ''INSERTING NEW
                Using connection = New SQLiteConnection(String.Format("Data Source={0};Password={1}", filepath, CNpwInformation))

                    connection.Open()

                    Using transaction = connection.BeginTransaction()

                        Using command = connection.CreateCommand()

                            ' Uses the same columns as the update path minus the WHERE clause. The
                            ' new vehicle's name is also stored as lastActive_Vehicle before
                            ' frm_Main is refreshed.
                            command.CommandText = "INSERT INTO tbl_Vehicles(Vehicle_Type, Name, Year, Current_Odometer, Tank, License_plate, V_ID, Picture, Agent_name, Agent_phone, Policy_number, Coverage_details, Expiration_date, Dealer_name, Phone, Address, Notes) VALUES(@type, @name, @year, @odometer, @tank, @plate, @vid, @picture, @agentname, @agentphone, @policy, @coverage, @expiration, @dealer, @phone, @address, @notes)"
                            command.Parameters.AddWithValue("@type", vehicletype)
                            command.Parameters.AddWithValue("@name", tb_name.Text)
                            ' CStr gives the same text as the ToString call in the update path, so
                            ' both paths store the year the same way.
                            command.Parameters.AddWithValue("@year", CStr(num_year.Value))
                            command.Parameters.AddWithValue("@odometer", num_odometer.Text)
                            command.Parameters.AddWithValue("@tank", tb_tank.Text)
                            command.Parameters.AddWithValue("@plate", tb_licenseplate.Text)
                            command.Parameters.AddWithValue("@vid", tb_ID.Text)
                            command.Parameters.AddWithValue("@picture", tb_picture.Text)
                            command.Parameters.AddWithValue("@agentname", tb_agentname.Text)
                            command.Parameters.AddWithValue("@agentphone", tb_agentphone.Text)
                            command.Parameters.AddWithValue("@policy", tb_policynumber.Text)
                            command.Parameters.AddWithValue("@coverage", tb_coveragedetails.Text)
                            command.Parameters.AddWithValue("@expiration", DateTimePicker1.Value.Date.ToString("yyyy-MM-dd"))
                            command.Parameters.AddWithValue("@dealer", tb_dealername.Text)
                            command.Parameters.AddWithValue("@phone", tb_phone.Text)
                            command.Parameters.AddWithValue("@address", tb_address.Text)
                            command.Parameters.AddWithValue("@notes", tb_notes.Text)
                            command.ExecuteNonQuery()
                        End Using
                        transaction.Commit()
                    End Using
                    connection.Close()
                End Using

                ''user input to program
                lastActive_Vehicle = tb_name.Text

                ''update the frm_main combobox
                frm_Main.getOptions()
                frm_Main.opendatabase()

                frm_Main.ReadEntry()
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores only the chosen file's path in tb_picture; the image itself is not read or copied. If
    ''' the dialog is cancelled, the field keeps its previous value.
    ''' </summary>
    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim openImg As New OpenFileDialog
        ' The filter offers five image types; each filter entry pairs a label with its
        ' semicolon-separated patterns.
        openImg.Filter = ("JPEG (*.jpg,*.jpeg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|PNG (*.png)|*.png|TIFF (*.tiff)|*.tiff")
        Dim result As DialogResult = Nothing
        result = openImg.ShowDialog


        If result = Windows.Forms.DialogResult.OK Then
            Me.tb_picture.Text = openImg.FileName
        End If

    End Sub

    ''' <summary>
    ''' Runs after the caller has filled the fields, so in edit mode oldVehicleName captures the
    ''' name from before any user change.
    ''' </summary>
    Private Sub frm_NewVehicle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oldVehicleName = tb_name.Text
        ''for the readentry to work right when adding a new vehicle on spot, the odometer at the entry must be 20000
        If tb_name.Text = "" Then
            ' An empty name marks a new vehicle, so only new vehicles get this default reading.
            num_odometer.Text = "20000"
        End If

    End Sub

    ''' <summary>
    ''' Forces the tank field to hold a number. Typed "abc" is cleared and then set to "0", and a
    ''' field the user empties also becomes "0". Setting Text fires this handler again, but that
    ''' nested pass sees "0", which is numeric and not empty, so it stops.
    ''' </summary>
    Private Sub tb_tank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_tank.TextChanged
        If (Not IsNumeric(tb_tank.Text)) Then
            tb_tank.Text = ""
        End If
        If tb_tank.Text = "" Then
            tb_tank.Text = "0"
        End If
    End Sub

End Class
End Namespace
