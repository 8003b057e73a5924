' A dialog for adding or editing a vehicle reminder (description, due date, due odometer) kept in
' tbl_Reminders of a password-protected SQLite file. When not editing, loading fills the
' description list from tbl_Keyword rows of Type '2' and proposes defaults from the active
' vehicle's odometer and today's date. OK then either updates the row given by activeEditID or
' inserts a new row numbered after the current highest ID. Both OK and Cancel reset the shared
' editvehicle and active_EntryType values before or after closing.
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Public Class frm_Reminder

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Leaving before DialogResult is set keeps the dialog open so the user can pick a
        ' description.
        If cb_description.SelectedItem = Nothing Then
            MessageBox.Show("You must select a description", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

        If editvehicle = True Then
            ' The connection string is built from the shared file path and password, the same way
            ' for every query in this form.
            Using NewConnection As SQLiteConnection = New System.Data.SQLite.SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                NewConnection.Open()

                ' Start a local transaction
                Using sqlTransaction As SQLiteTransaction = NewConnection.BeginTransaction()
                    ' Enroll a command in the transaction
                    Using command As SQLiteCommand = NewConnection.CreateCommand()

                        command.CommandText = "UPDATE tbl_Reminders SET Name=@Name, Date=@Date, Odometer=@Odometer WHERE ID=@ID"
                        command.Parameters.AddWithValue("@Name", cb_description.Items.Item(cb_description.SelectedIndex).ToString())
                        ' The date is stored as year-month-day text, so text ordering matches date
                        ' ordering.
                        command.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        command.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                        command.Parameters.AddWithValue("@ID", activeEditID)

                        command.ExecuteNonQuery()

                    End Using
                    ' Commit changes
                    sqlTransaction.Commit()

                End Using
                NewConnection.Close()
            End Using

            ' Clearing the edit flag makes the next opening of this form behave as an add.
            editvehicle = False
            active_EntryType = "0"
            Me.Close()


        Else

            ' insert into DB new reminder
            Using NewConnection As SQLiteConnection = New System.Data.SQLite.SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)


                ' The new ID is the current MAX(ID) plus one, e.g. a maximum of 7 gives 8; an
                ' empty table makes MAX return NULL, giving a first ID of 0.
                Dim newID As Integer = 0
                Dim query As String = "SELECT MAX(ID) FROM tbl_Reminders"
                Dim command As System.Data.SQLite.SQLiteCommand = New System.Data.SQLite.SQLiteCommand(query, NewConnection)
                Dim reader As System.Data.SQLite.SQLiteDataReader
                NewConnection.Open()
                reader = command.ExecuteReader
                reader.Read()

                If reader.Item(0) Is DBNull.Value And reader.Item(0) IsNot "0" Then
                    newID = 0
                Else
                    newID = reader.Item(0) + 1
                End If


                ' The reader is closed and the connection reopened so the insert transaction
                ' starts on a connection with no open reader.
                reader.Close()
                NewConnection.Close()

                NewConnection.Open()

                ' Start a local transaction
                Using sqlTransaction As SQLiteTransaction = NewConnection.BeginTransaction()
                    ' Enroll a command in the transaction
                    Using insertCommand As SQLiteCommand = NewConnection.CreateCommand()

                        insertCommand.CommandText = "INSERT INTO tbl_Reminders(ID, Name, Date, Odometer, Vehicle_Name) VALUES(@ID, @Name, @Date, @Odometer, @Vehicle_Name)"
                        insertCommand.Parameters.AddWithValue("@ID", newID)
                        insertCommand.Parameters.AddWithValue("@Name", cb_description.Items.Item(cb_description.SelectedIndex).ToString())
                        insertCommand.Parameters.AddWithValue("@Date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        insertCommand.Parameters.AddWithValue("@Odometer", num_odometer.Value.ToString)
                        ' The reminder is linked to its vehicle by the vehicle's name, not by an
                        ' ID.
                        insertCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)

                        insertCommand.ExecuteNonQuery()

                    End Using
                    ' Commit changes
                    sqlTransaction.Commit()

                End Using
                NewConnection.Close()
            End Using


            active_EntryType = "0"
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Cancel leaves the database untouched and only resets the shared mode values.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
        active_EntryType = "0"
        editvehicle = False
    End Sub

    ''' <summary>
    ''' After the vendors dialog returns OK, the load routine is rerun so the description list and
    ''' defaults reflect any changes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frm_Vendors
        Dim DR As New DialogResult
        DR = frm.ShowDialog()
        If DR = Windows.Forms.DialogResult.OK Then
            frm_Reminder_Load(sender, e)
        End If
    End Sub

    Private Sub frm_Reminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Only in add mode are the list and defaults filled; in edit mode the controls keep
        ' whatever values they already hold.
        If editvehicle = False Then
            Dim reader As SQLiteDataReader
            Dim command As SQLiteCommand

            Using NewConnection As SQLiteConnection = New System.Data.SQLite.SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                ' Descriptions
                Dim query As String = "SELECT * FROM tbl_Keyword WHERE Type='2'"
                command = New SQLiteCommand(query, NewConnection)
                NewConnection.Open()

                reader = command.ExecuteReader

                ' Clearing first keeps repeated loads, such as after the vendors dialog, from
                ' duplicating entries.
                cb_description.Items.Clear()

                While reader.Read()
                    ' The second column of each keyword row supplies the description text.
                    cb_description.Items.Add(reader.Item(1).ToString())

                End While

                reader.Close()
                NewConnection.Close()

                query = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@Name"
                command = New SQLiteCommand(query, NewConnection)
                command.Parameters.AddWithValue("@Name", active_Vehicle)
                NewConnection.Open()
                reader = command.ExecuteReader
                reader.Read()

                ' The suggested due odometer is the vehicle's current reading plus 3000, e.g.
                ' 45000 becomes 48000.
                num_odometer.Value = Convert.ToInt32(reader.Item(0)) + 3000

                Try
                    ' The suggested due date is two months from today; Date throws if the month
                    ' exceeds 12 or the day does not exist in that month.
                    DateTimePicker1.Value = New Date(Now.Year, Now.Month + 2, Now.Day)
                Catch ex As Exception
                    Try
                        ' This retry wraps into next year, e.g. month 11 gives 13 − 12 = 1,
                        ' January of the next year, but still fails when today's day is missing
                        ' from that month.
                        DateTimePicker1.Value = New Date(Now.Year + 1, Now.Month + 2 - 12, Now.Day)
                    Catch ex2 As Exception
                        ' The last fallback uses day 1 of the target month, which always exists.
                        If Now.Month + 2 > 12 Then
                            DateTimePicker1.Value = New Date(Now.Year + 1, Now.Month + 2 - 12, 1)
                        Else
                            DateTimePicker1.Value = New Date(Now.Year, Now.Month + 2, 1)
                        End If
                    End Try

                End Try

                reader.Close()
                NewConnection.Close()
            End Using

        End If

    End Sub
End Class
End Namespace
