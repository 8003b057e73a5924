' Lists, adds, edits and deletes the reminders of the vehicle held in the shared active_Vehicle
' value, stored in tbl_Reminders of the SQLite file. The Load handler fills the list, and each
' other handler calls it again after a change so the list matches the table. Each list row keeps
' the record ID in a fourth column, and the delete and edit buttons use it to find their row.
' Adding and editing both open frm_Reminder as a dialog after setting the shared editvehicle and
' active_EntryType values.
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Public Class frm_ManageReminders

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also called directly by the add, delete and edit handlers as a refresh, not only when the
    ''' form loads.
    ''' </summary>
    Private Sub frm_ManageReminders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim sqlquery As String
        Dim SQLCommand As SQLiteCommand
        Dim myReader As SQLiteDataReader

        ' Clearing first keeps rows from doubling when this runs again as a refresh.
        Me.ListView1.Items.Clear()

        Me.Label2.Text = active_Vehicle


        'Listview füllen
        sqlquery = "SELECT * FROM tbl_Reminders WHERE Vehicle_Name=@VehicleName"

        SQLCommand = New SQLiteCommand(sqlquery, cn)
        SQLCommand.Parameters.AddWithValue("@VehicleName", active_Vehicle)

        cn.Open()
        myReader = SQLCommand.ExecuteReader
        ' BeginUpdate and EndUpdate hold back repainting until every row is added.
        Me.ListView1.BeginUpdate()

        While myReader.Read = True
            With Me.ListView1.Items
                ' Columns map to description, date, odometer and ID (fields 1, 2, 3, 0).
                ' FormatNumber with 0 decimals rounds the odometer, so 12345.6 shows as 12,346
                ' under an English culture.
                .Add(New ListViewItem(New String() {myReader.Item(1).ToString, myReader.Item(2).ToString, FormatNumber(myReader.Item(3).ToString, 0), CStr(myReader.Item(0))}))
            End With

        End While

        Me.ListView1.EndUpdate()
        myReader.Close()
        cn.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' False marks the dialog as adding a new entry. The edit button sets True.
        editvehicle = False

        Dim frm_Rem As New frm_Reminder
        Dim mbResult As New DialogResult

        active_EntryType = "2"
        mbResult = frm_Rem.ShowDialog

        ' The list is reloaded only when the dialog returns OK. A cancel leaves it as it was.
        If mbResult = Windows.Forms.DialogResult.OK Then
            frm_ManageReminders_Load(sender, e)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Using cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            Dim LVSelection As Integer

            If Me.ListView1.SelectedItems.Count > 0 Then

                ' The ID comes from the fourth column, and each row is deleted in its own
                ' transaction. The list is not reloaded until the loop ends, so the selected
                ' indices still point at the same rows.
                For Each LVSelection In Me.ListView1.SelectedIndices
                    cn.Open()
                    Dim tr As SQLiteTransaction = cn.BeginTransaction
                    Try

                        Using cmd As SQLiteCommand = cn.CreateCommand
                            cmd.CommandText = "DELETE FROM tbl_Reminders WHERE ID=@ID"
                            cmd.Parameters.AddWithValue("@ID", ListView1.Items(LVSelection).SubItems(3).Text)
                            cmd.ExecuteNonQuery()
                        End Using
                        tr.Commit()
                    Finally
                        If tr IsNot Nothing Then tr.Dispose()
                    End Try

                    cn.Close()
                Next

                ' One reload after all deletes removes the deleted rows from the list.
                frm_ManageReminders_Load(sender, e) 'List Aktualisieren

            Else
                MessageBox.Show("You must select a Reminder", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Me.ListView1.Items.Count = 0 Then
            Windows.Forms.MessageBox.Show("There are no reminders for this vehicle", "Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If


        If Me.ListView1.SelectedItems.Count = 0 Then
            Windows.Forms.MessageBox.Show("You must select a reminder", "Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            Exit Sub
        End If


        Dim Selection As Integer

        ' Only the first selected row is edited, even when several are selected.
        Selection = Me.ListView1.SelectedIndices(0)

        Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)

        Dim SQLCommand As SQLiteCommand
        Dim myReader As SQLiteDataReader
        Dim sqlquery As String

        Dim frm_Rem As New frm_Reminder

        Dim mbResult As New DialogResult


        'Entries in DropDown abfragen
        sqlquery = "SELECT * FROM tbl_Keyword WHERE Type='2'"
        ' The description combo is filled before the record is read, because FindStringExact below
        ' only searches items already in it.
        SQLCommand = New SQLiteCommand(sqlquery, cn)
        cn.Open()
        myReader = SQLCommand.ExecuteReader

        frm_Rem.cb_description.Items.Clear()

        While myReader.Read = True
            frm_Rem.cb_description.Items.Add(myReader.Item(1).ToString)
        End While

        myReader.Close()
        cn.Close()


        'Details zu neuer Entry anzeigen
        sqlquery = "SELECT * FROM tbl_Reminders"
        SQLCommand = New SQLiteCommand(sqlquery, cn)
        cn.Open()
        myReader = SQLCommand.ExecuteReader

        'Spezifische Daten lesen
        While myReader.Read = True
            ' Every reminder row is read, and the one whose ID text equals the hidden ID column is
            ' loaded into the dialog.
            If myReader.Item(0).ToString = ListView1.Items(Selection).SubItems(3).Text Then
                'activeEditID global zuweisen
                activeEditID = CStr(myReader.Item(0))
                ' If the stored description is not among the keywords, FindStringExact returns -1
                ' and the combo shows no selection.
                frm_Rem.cb_description.SelectedIndex = frm_Rem.cb_description.FindStringExact(CStr(myReader.Item(1)))
                frm_Rem.DateTimePicker1.Value = CDate(myReader.Item(2))
                frm_Rem.num_odometer.Value = CDec(myReader.Item(3))


            End If
        End While


        myReader.Close()
        cn.Close()

        active_EntryType = "2"

        ' True marks the dialog as editing the record in activeEditID.
        editvehicle = True
        mbResult = frm_Rem.ShowDialog

        If mbResult = Windows.Forms.DialogResult.OK Then
            frm_ManageReminders_Load(sender, e)
        End If

    End Sub
End Class
End Namespace
