Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
''' <summary>
''' Shows the due reminder whose ID the caller put in Config.activeEditID.
''' </summary>
Public Class frm_ReminderDialog

    ''' <summary>
    ''' Fills the four labels from the first matching reminder row; if no row has that ID, the
    ''' labels keep the text they already had.
    ''' </summary>
    Private Sub frm_ReminderDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        ' Columns are listed by name, so the reader ordinals 0 to 3 below follow this order and
        ' not the table's column order.
        Dim SQLcommand As New SQLiteCommand("SELECT Name, Date, Odometer, Vehicle_Name FROM tbl_Reminders WHERE ID=@ID", SQLconnection)
        Dim SQLreader As SQLiteDataReader
        SQLcommand.Parameters.AddWithValue("@ID", Config.activeEditID)
        SQLconnection.Open()
        SQLreader = SQLcommand.ExecuteReader()
        If SQLreader.Read() Then
            lb_name.Text = SQLreader(0).ToString
            lb_date.Text = "Due date: " & SQLreader(1).ToString
            lb_odometer.Text = "Due at odometer: " & SQLreader(2).ToString
            lb_vehicle.Text = "Vehicle: " & SQLreader(3).ToString
        End If
        SQLreader.Close()
        SQLconnection.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before closing lets a caller that opened the form with ShowDialog
        ' receive OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
