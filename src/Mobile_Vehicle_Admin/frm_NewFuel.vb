' Records a fuel entry for the vehicle named by active_Vehicle in the SQLite database, either
' inserting a new tbl_Entry row or, when editvehicle is set, updating the row whose ID is
' activeEditID. On load the form reads the vehicle's tank size and, for new entries only, fills
' the vendor list from tbl_Keyword and the odometer from tbl_Vehicles. After either kind of save,
' UpdateOdometer finds the highest odometer among all of the vehicle's entries and stores it in
' od, and ExecuteOdometer writes that value back to tbl_Vehicles. The main form's opendatabase is
' then called and this form closes. A quick-select panel turns a fraction of the tank into a
' quantity, and a calculator button solves for whichever of quantity, unit price or total the user
' picks.
Option Explicit On
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin
Public Class frm_NewFuel
    ''' <summary>
    ''' Holds the highest odometer found by UpdateOdometer. It is only meaningful between that scan
    ''' and ExecuteOdometer, which reads it.
    ''' </summary>
    Dim od As String = ""
    ''' <summary>
    ''' Cancel. The shared entry type and edit flag are reset after Close, because the rest of the
    ''' handler still runs, so the next opening of the form starts as a new entry.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        active_EntryType = "0"
        editvehicle = False
    End Sub

    ''' <summary>
    ''' Scans every Odometer value stored for the vehicle and keeps the largest, comparing them as
    ''' Int32. For example, rows of 12000, 15500 and 14000 give 15500. With no rows the result stays
    ''' "0", and Convert.ToInt32 throws on a stored value that is not a whole number.
    ''' </summary>
    Sub UpdateOdometer()
        Dim accessConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
        Dim accessDataReader As SQLiteDataReader
        Dim query As String = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@name"
        Dim accessCommand As New SQLiteCommand(query, accessConnection)
        accessCommand.Parameters.AddWithValue("@name", active_Vehicle)
        accessConnection.Open()
        accessDataReader = accessCommand.ExecuteReader()
        Dim tb_value As New TextBox
        Dim tb_highest As New TextBox
        tb_value.Text = "0"
        tb_highest.Text = "0"
        Do While accessDataReader.Read
            tb_value.Text = (accessDataReader(0)).ToString
            If Convert.ToInt32(tb_value.Text) > Convert.ToInt32(tb_highest.Text) Then
                tb_highest.Text = (accessDataReader(0)).ToString
            End If
        Loop

        od = tb_highest.Text

        accessDataReader.Close()
        accessConnection.Close()

        ' Called only after the reader and connection are closed and od has been set, since
        ' ExecuteOdometer opens its own connection and reads od.
        ExecuteOdometer()

    End Sub

    ''' <summary>
    ''' Writes od as Current_Odometer on the tbl_Vehicles row whose Name matches, inside a
    ''' transaction. It depends on UpdateOdometer having set od first.
    ''' </summary>
    Sub ExecuteOdometer()
        Dim fileConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
        fileConnection.Open()
        Using sqlTransaction As SQLiteTransaction = fileConnection.BeginTransaction
            Using fileCommand As SQLiteCommand = fileConnection.CreateCommand
                fileCommand.CommandText = "UPDATE tbl_Vehicles SET Current_Odometer=@odometer WHERE Name=@name"
                fileCommand.Parameters.AddWithValue("@odometer", od)
                fileCommand.Parameters.AddWithValue("@name", active_Vehicle)
                fileCommand.ExecuteNonQuery()
            End Using
            sqlTransaction.Commit()
        End Using
        fileConnection.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A vendor is required. This guard also keeps SelectedIndex valid for the Items lookups
        ' below.
        If cb_vendor.SelectedItem = Nothing Then
            MessageBox.Show("You must select a vendor", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            ' The edit path rewrites the row found by activeEditID. Vehicle_Name and Type are left
            ' as they were.
            If editvehicle = True Then
                Dim fileConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
                fileConnection.Open()
                Using sqlTransaction As SQLiteTransaction = fileConnection.BeginTransaction
                    Using fileCommand As SQLiteCommand = fileConnection.CreateCommand
                        fileCommand.CommandText = "UPDATE tbl_Entry SET Notes=@notes, Date=@date, Odometer=@odometer, Vendor=@vendor, Amount=@amount, Custom1=@custom1, Custom2=@custom2 WHERE ID=@id"
                        fileCommand.Parameters.AddWithValue("@notes", tb_notes.Text)
                        ' Dates are stored as yyyy-MM-dd text, so sorting the text also sorts by
                        ' date.
                        fileCommand.Parameters.AddWithValue("@date", Me.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                        fileCommand.Parameters.AddWithValue("@odometer", num_odometer.Value.ToString)
                        fileCommand.Parameters.AddWithValue("@vendor", cb_vendor.Items(cb_vendor.SelectedIndex).ToString)
                        fileCommand.Parameters.AddWithValue("@amount", Me.tb_totalcost.Text)
                        fileCommand.Parameters.AddWithValue("@custom1", Me.tb_num.Text)
                        fileCommand.Parameters.AddWithValue("@custom2", Me.tb_cost.Text)
                        fileCommand.Parameters.AddWithValue("@id", activeEditID)
                        fileCommand.ExecuteNonQuery()
                    End Using
                    sqlTransaction.Commit()
                End Using
                fileConnection.Close()
                ' Because the vehicle odometer comes from a full scan of its entries, lowering the
                ' highest entry here also lowers the vehicle's Current_Odometer.
                UpdateOdometer()
                frm_Main.opendatabase()
                editvehicle = False
                active_EntryType = "0"
                Me.Close()
            Else
                Using accessConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)
                    Dim accessDataReader As SQLiteDataReader
                    Dim newID As Integer = 0
                    ' A new ID is MAX(ID)+1, so a MAX of 41 gives 42. On an empty table MAX
                    ' returns NULL, which takes the first branch and gives ID 0.
                    Dim query As String = "SELECT MAX(ID) FROM tbl_Entry"
                    Dim accessCommand As New SQLiteCommand(query, accessConnection)
                    accessConnection.Open()
                    accessDataReader = accessCommand.ExecuteReader()
                    accessDataReader.Read()
                    If (accessDataReader(0) Is System.DBNull.Value) And Not (accessDataReader(0) Is "0") Then
                        newID = 0
                    Else
                        newID = (accessDataReader(0)) + 1
                    End If
                    accessDataReader.Close()
                    ' The reader has to be closed before the same connection is reopened and used
                    ' for the insert transaction.
                    accessConnection.Close()

                    accessConnection.Open()
                    Using sqlTransaction As SQLiteTransaction = accessConnection.BeginTransaction
                        Using fileCommand As SQLiteCommand = accessConnection.CreateCommand
                            fileCommand.CommandText = "INSERT INTO tbl_Entry(ID, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) VALUES(@id, @notes, @date, @odometer, @vehicle, @type, @vendor, @amount, @custom1, @custom2)"
                            fileCommand.Parameters.AddWithValue("@id", newID)
                            fileCommand.Parameters.AddWithValue("@notes", tb_notes.Text)
                            fileCommand.Parameters.AddWithValue("@date", Me.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                            fileCommand.Parameters.AddWithValue("@odometer", num_odometer.Value.ToString)
                            fileCommand.Parameters.AddWithValue("@vehicle", active_Vehicle)
                            ' The entry type is whatever active_EntryType holds at the moment of
                            ' saving.
                            fileCommand.Parameters.AddWithValue("@type", active_EntryType)
                            fileCommand.Parameters.AddWithValue("@vendor", cb_vendor.Items(cb_vendor.SelectedIndex).ToString)
                            fileCommand.Parameters.AddWithValue("@amount", Me.tb_totalcost.Text)
                            fileCommand.Parameters.AddWithValue("@custom1", Me.tb_num.Text)
                            fileCommand.Parameters.AddWithValue("@custom2", Me.tb_cost.Text)
                            fileCommand.ExecuteNonQuery()
                        End Using
                        sqlTransaction.Commit()
                    End Using
                    accessConnection.Close()
                End Using
                UpdateOdometer()
                frm_Main.opendatabase()
                active_EntryType = "0"
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also called again from bt_browse_Click to reload the vendors. The tank query expects a
    ''' tbl_Vehicles row for active_Vehicle; if none matches, reading column 0 throws.
    ''' </summary>
    Private Sub frm_NewFuel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim accessConnection = New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

        'Set the language
        If Volume = "gal" Then
            ' Only "gal" changes these captions; any other value keeps the designer text.
            Me.Label3.Text = "Num gallons:"
            Me.Label4.Text = "Cost per gallon:"
        End If

        'Quickselect vehicle
        Me.Label11.Text = active_Vehicle

        'Quickselect tank
        Dim accessDataReader As SQLiteDataReader
        Dim query As String = "SELECT Tank FROM tbl_Vehicles WHERE Name=@name"
        Dim accessCommand As New SQLiteCommand(query, accessConnection)
        accessCommand.Parameters.AddWithValue("@name", active_Vehicle)
        accessConnection.Open()
        accessDataReader = accessCommand.ExecuteReader()
        accessDataReader.Read()
        ' The tank size is kept as label text, and the quick-select handlers and Button3 read it
        ' from here.
        Me.Label9.Text = (accessDataReader(0)).ToString
        accessDataReader.Close()
        accessConnection.Close()

        ' When the button was not already checked, this raises its CheckedChanged event, which
        ' fills Label13 with a quarter of the tank.
        Me.RadioButton1.Checked = True

        ' Only new entries get the vendor list and the stored odometer here. In edit mode both
        ' steps are skipped, so a browse reload does not refresh the vendors either.
        If editvehicle = False Then
            ' Load the vendors
            query = "SELECT * FROM tbl_Keyword WHERE Type='4'"
            accessCommand = New SQLiteCommand(query, accessConnection)
            accessConnection.Open()
            accessDataReader = accessCommand.ExecuteReader()
            Me.cb_vendor.Items.Clear()
            Do While accessDataReader.Read
                ' The second column of each keyword row is used as the vendor's display text.
                Me.cb_vendor.Items.Add((accessDataReader(1)).ToString)
            Loop
            accessDataReader.Close()
            accessConnection.Close()


            ' Load the odometer
            query = "SELECT Current_Odometer FROM tbl_Vehicles WHERE Name=@name"
            accessCommand = New SQLiteCommand(query, accessConnection)
            accessCommand.Parameters.AddWithValue("@name", active_Vehicle)
            accessConnection.Open()
            accessDataReader = accessCommand.ExecuteReader()
            accessDataReader.Read()
            ' A NULL Current_Odometer makes CDec throw. A value outside the control's
            ' Minimum/Maximum makes the Value setter throw.
            Me.num_odometer.Value = CDec(accessDataReader(0))
            accessDataReader.Close()
            accessConnection.Close()
        End If
    End Sub

    Private Sub bt_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_browse.Click
        ' Create an instance of the vendors form.
        Dim frmVendors As New frm_Vendors
        ' Set up a variable to hold the form's return value.
        Dim ret As DialogResult = Nothing
        ' Show the vendors form as a modal dialog box.
        ret = frmVendors.ShowDialog()
        ' Test the value returned by the vendors form.
        If ret = DialogResult.OK Then
            ' The user clicked OK. The odometer and vendor chosen so far are put back after the
            ' reload.
            Dim odometer As Decimal = num_odometer.Value, vendor As Object = cb_vendor.SelectedItem
            ' Load clears the vendor list and, for new entries, resets the odometer, which is why
            ' both values are captured before this call.
            frm_NewFuel_Load(sender, e)
            num_odometer.Value = odometer
            cb_vendor.SelectedItem = vendor
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Panel1.Visible = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A blank or "0" tank makes every quick-select fraction useless, so the user is warned
        ' while the panel still opens.
        Me.Panel1.Visible = True

        If Me.Label9.Text = "" Or Me.Label9.Text = "0" Then
            MessageBox.Show("It is highly recommended to set the vehicle's tank value in the vehicle properties to can use the Quickselect function", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    'Takes over the quick select amount
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Copying the value into tb_num passes it through tb_num's numeric check in its
        ' TextChanged handler.
        Me.tb_num.Text = Me.Label13.Text
        Me.Panel1.Visible = False
    End Sub

    'When selected 1/4 a tank
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If Me.RadioButton1.Checked = True Then
            Try
                ' VB converts the label text to Double before dividing, so a tank of "60" gives
                ' 15. Non-numeric text throws, the exception is swallowed, and Label13 keeps its
                ' old text.
                Me.Label13.Text = (Me.Label9.Text) / 4
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If Me.RadioButton2.Checked = True Then
            Try
                ' Half a tank, so "60" gives 30.
                Me.Label13.Text = (Me.Label9.Text) / 2
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If Me.RadioButton3.Checked = True Then
            Try
                ' Three quarters of a tank, so "60" gives 60/4*3 = 45.
                Me.Label13.Text = (Me.Label9.Text) / 4 * 3
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If Me.RadioButton4.Checked = True Then
            Try
                ' A full tank copies the tank text unchanged.
                Me.Label13.Text = (Me.Label9.Text)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Any failure to start the calculator is ignored.
            System.Diagnostics.Process.Start("calc")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim quantity As Decimal = 0
        Dim unitPrice As Decimal = 0
        Dim total As Decimal = 0
        ' All three values are converted before the dialog opens. The TextChanged handlers keep
        ' each box numeric, so these conversions normally succeed.
        quantity = CType(tb_num.Text, Decimal)
        unitPrice = CType(tb_cost.Text, Decimal)
        total = CType(tb_totalcost.Text, Decimal)
        Dim calctype As New frm_SelectCalcResult
        Dim dr As DialogResult = Nothing
        dr = calctype.ShowDialog()
        ' Yes solves for quantity as total/price, so 90 and 1.5 give 60.0000. No solves for price
        ' as total/quantity, and Retry solves for total as quantity*price, each formatted to 4
        ' decimals. A zero divisor throws DivideByZeroException, which is swallowed, leaving the
        ' box unchanged.
        If dr = Windows.Forms.DialogResult.Yes Then
            Try
                tb_num.Text = FormatNumber(Decimal.Divide(total, unitPrice), 4)
            Catch ex As Exception

            End Try
        ElseIf dr = Windows.Forms.DialogResult.No Then
            Try
                tb_cost.Text = FormatNumber(Decimal.Divide(total, quantity), 4)
            Catch ex As Exception

            End Try
        ElseIf dr = Windows.Forms.DialogResult.Retry Then
            Try
                tb_totalcost.Text = FormatNumber(Decimal.Multiply(quantity, unitPrice), 4)
            Catch ex As Exception

            End Try
        End If
    End Sub

    'Makes the tb_num a number
    Private Sub tb_num_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_num.TextChanged
        ' Any non-numeric text clears the whole box, so typing "12a" leaves "0", and an emptied
        ' box also becomes "0". Setting Text raises TextChanged again, and the recursion stops
        ' because "0" is numeric.
        If Not IsNumeric(tb_num.Text) Then
            tb_num.Text = ""
        End If
        If tb_num.Text = "" Then
            tb_num.Text = "0"
        End If
    End Sub

    'Makes the tb_cost a number
    Private Sub tb_cost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_cost.TextChanged
        ' Same rule as tb_num: non-numeric or empty text becomes "0".
        If Not IsNumeric(tb_cost.Text) Then
            tb_cost.Text = ""
        End If
        If tb_cost.Text = "" Then
            tb_cost.Text = "0"
        End If
    End Sub

    'Makes the tb_totalcost a number
    Private Sub tb_totalcost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_totalcost.TextChanged
        ' Same rule as tb_num, which keeps the Decimal conversions in Button7_Click from failing
        ' on text.
        If Not IsNumeric(tb_totalcost.Text) Then
            tb_totalcost.Text = ""
        End If
        If tb_totalcost.Text = "" Then
            tb_totalcost.Text = "0"
        End If
    End Sub

End Class
End Namespace
