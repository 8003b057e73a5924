' Lets the user add a repair entry for the active vehicle, or edit an existing one, in a
' password-protected SQLite database whose path and password come from shared variables. When
' adding, loading fills the description list from tbl_Keyword and preloads the vehicle's current
' odometer. Saving writes a tbl_Entry row and then recomputes the vehicle's current odometer.
' UpdateOdometer stores the highest reading in the field od, and ExecuteOdometer then writes it to
' tbl_Vehicles, so the two must run in that order. After saving or cancelling, the shared flags
' editvehicle and active_EntryType are reset, and saving also tells the main form to reload.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_NewRepair

    ''' <summary>
    ''' Runs only in add mode. In edit mode the list and odometer are left as they are.
    ''' </summary>
    Private Sub frm_NewRepair_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If editvehicle = False Then
            'Load Repair Types
            Dim repaircn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ' Keyword rows of type '2' are the repair descriptions, and the second column of each
            ' row holds the text shown in the combo box.
            Dim repairsql As String = "SELECT * FROM tbl_Keyword WHERE Type='2'"
            Dim repaircmd As New SQLiteCommand(repairsql, repaircn)
            repaircn.Open()
            Dim repairreader As SQLiteDataReader
            repairreader = repaircmd.ExecuteReader()
            cb_description.Items.Clear()
            While repairreader.Read()
                cb_description.Items.Add(repairreader(1).ToString)
            End While
            repairreader.Close()
            repaircn.Close()

            'Current Odometer
            repairsql = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@name"
            ' The connection closed above is reopened with a new command for the odometer lookup.
            repaircmd = New SQLiteCommand(repairsql, repaircn)
            repaircmd.Parameters.AddWithValue("@name", active_Vehicle)
            repaircn.Open()
            repairreader = repaircmd.ExecuteReader()
            ' Only the first matching vehicle row is read, and its reading becomes the default
            ' odometer for the new repair.
            repairreader.Read()
            num_odometer.Value = repairreader(0)
            repairreader.Close()
            repaircn.Close()
        End If
    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        Dim frm As New frm_Vendors
        Dim result As New DialogResult
        result = frm.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            ' This reruns the load after the vendor dialog, which refills the list only when not
            ' editing. The odometer and description chosen so far are put back afterwards.
            Dim odometer As Decimal = num_odometer.Value, description As Object = cb_description.SelectedItem
            frm_NewRepair_Load(sender, e)
            num_odometer.Value = odometer
            cb_description.SelectedItem = description
        End If
    End Sub

    ''' <summary>
    ''' Starts the system calculator, and any failure to launch it is ignored so the form stays
    ''' open.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            System.Diagnostics.Process.Start("calc", "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A description is required because it becomes the Name column of the entry.
        If cb_description.SelectedItem = Nothing Then
            MessageBox.Show("You must select a description", "Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Else
            ' Edit mode overwrites the entry whose ID is in activeEditID, and it leaves
            ' Vehicle_Name and Type unchanged.
            If editvehicle = True Then
                Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                cn.Open()
                Using trans As SQLite.SQLiteTransaction = cn.BeginTransaction
                    Using command As SQLite.SQLiteCommand = cn.CreateCommand
                        command.CommandText = "UPDATE tbl_Entry SET Name=@name" & _
                        ", Notes=@notes" & _
                        ", Date=@date" & _
                        ", Odometer=@odometer" & _
                        ", Vendor=@vendor" & _
                        ", Amount=@amount" & _
                        " WHERE ID=@id"
                        command.Parameters.AddWithValue("@name", cb_description.Items(cb_description.SelectedIndex).ToString)
                        command.Parameters.AddWithValue("@notes", tb_notes.Text)
                        ' The date is stored as year-month-day text, so sorting by text also sorts
                        ' by date.
                        command.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        command.Parameters.AddWithValue("@odometer", num_odometer.Text)
                        command.Parameters.AddWithValue("@vendor", tb_vendor.Text)
                        command.Parameters.AddWithValue("@amount", tb_amount.Text)
                        command.Parameters.AddWithValue("@id", activeEditID)
                        command.ExecuteNonQuery()
                    End Using
                    trans.Commit()
                End Using
                cn.Close()
                ' The odometer recompute runs after the commit, so the reading just saved is part
                ' of the maximum.
                UpdateOdometer()
                frm_Main.opendatabase()
                ' Clearing the shared flags makes the next opening of this form start in add mode
                ' with the default entry type.
                editvehicle = False
                active_EntryType = "0"
                Me.Close()
            Else
                ' Add mode builds the new ID itself as one above the current maximum. For example,
                ' if the highest ID is 41, the new row gets 42.
                Dim cn As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                Dim ID As Integer = 0
                Dim sql As String = "SELECT MAX(ID) FROM tbl_Entry"
                Dim cmd As New SQLiteCommand(sql, cn)
                cn.Open()
                Dim objReader As SQLiteDataReader
                objReader = cmd.ExecuteReader()
                objReader.Read()
                ' An empty table makes MAX(ID) return NULL, which gives the first entry the ID 0.
                If objReader(0) Is DBNull.Value And objReader(0) IsNot "0" Then
                    ID = 0
                Else
                    ID = objReader(0) + 1
                End If
                objReader.Close()
                cn.Close()
                cn.Open()
                Using trans As SQLiteTransaction = cn.BeginTransaction
                    Using cmd2 As SQLiteCommand = cn.CreateCommand
                        ' The computed ID is an integer joined directly into the SQL, while every
                        ' user-entered value goes in as a parameter.
                        cmd2.CommandText = "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount) VALUES(" & ID & "," & _
                        "@name," & _
                        "@notes," & _
                        "@date," & _
                        "@odometer," & _
                        "@vehicle," & _
                        "@type," & _
                        "@vendor," & _
                        "@amount)"
                        cmd2.Parameters.AddWithValue("@name", cb_description.Items(cb_description.SelectedIndex).ToString)
                        cmd2.Parameters.AddWithValue("@notes", tb_notes.Text)
                        cmd2.Parameters.AddWithValue("@date", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        cmd2.Parameters.AddWithValue("@odometer", num_odometer.Text)
                        cmd2.Parameters.AddWithValue("@vehicle", active_Vehicle)
                        ' The entry type comes from the shared active_EntryType, which is reset to
                        ' "0" after saving.
                        cmd2.Parameters.AddWithValue("@type", active_EntryType)
                        cmd2.Parameters.AddWithValue("@vendor", tb_vendor.Text)
                        cmd2.Parameters.AddWithValue("@amount", tb_amount.Text)
                        cmd2.ExecuteNonQuery()
                    End Using
                    trans.Commit()
                End Using
                cn.Close()
                UpdateOdometer()
                frm_Main.opendatabase()
                active_EntryType = "0"
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the highest odometer reading found by UpdateOdometer until ExecuteOdometer writes it.
    ''' </summary>
    Dim od As String = ""

    ''' <summary>
    ''' Scans every entry of the active vehicle and keeps the largest reading, comparing values as
    ''' integers. For example, readings of 1200, 980 and 1500 give 1500. With no entries the result
    ''' stays "0". The temporary text boxes serve only as string holders.
    ''' </summary>
    Public Sub UpdateOdometer()
        'Get Highest Odometer Reading
        Dim CN As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim Sql As String = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
        Dim objCmd As New SQLiteCommand(Sql, CN)
        objCmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
        CN.Open()
        Dim objRdr As SQLiteDataReader
        objRdr = objCmd.ExecuteReader()
        Dim current_odometer As New TextBox
        Dim max_odometer As New TextBox
        current_odometer.Text = "0"
        max_odometer.Text = "0"
        While objRdr.Read()
            current_odometer.Text = objRdr(0).ToString
            ' Convert.ToInt32 needs each stored reading to be integer text, or it throws.
            If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(max_odometer.Text) Then
                max_odometer.Text = objRdr(0).ToString
            End If
        End While
        od = max_odometer.Text
        objRdr.Close()
        CN.Close()
        ExecuteOdometer()
    End Sub

    ''' <summary>
    ''' Sets Current_Odometer of the active vehicle to od inside a transaction, so it relies on
    ''' UpdateOdometer having run first.
    ''' </summary>
    Public Sub ExecuteOdometer()
        Dim CNT As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        CNT.Open()

        Using trans As SQLite.SQLiteTransaction = CNT.BeginTransaction
            Using command As SQLite.SQLiteCommand = CNT.CreateCommand
                command.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@name"
                command.Parameters.AddWithValue("@odometer", od)
                command.Parameters.AddWithValue("@name", active_Vehicle)
                command.ExecuteNonQuery()
            End Using
            trans.Commit()
        End Using

        CNT.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes the form without saving and resets the same shared flags as a save does.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        active_EntryType = "0"
        editvehicle = False
    End Sub

    ''' <summary>
    ''' Keeps the amount numeric. Non-numeric text is cleared, and an empty box becomes "0". Each
    ''' change to Text raises this handler again, and that stops once the text is numeric. For
    ''' example, "12a" becomes "" and then "0".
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
