' Lets the user choose distance and volume units and a mileage rate, kept in tbl_Config inside the
' password-protected config.mvc SQLite file in AppPath. On load, the form fills its controls from
' the first config row, or sets optionsNotSet to "1" when no units are stored. On OK, it checks
' the inputs, updates the row for the current database path in a transaction, then has frm_Main
' reread options and reopen its database.
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Data.Common
Imports QSS


Namespace Mobile_Vehicle_Admin
Public Class Options

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Both combo boxes need a selection because their item indices, not their text, are what
        ' get saved.
        If cb_distance.SelectedItem = Nothing Then
            MessageBox.Show("You must select a value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If cb_volume.SelectedItem = Nothing Then
            MessageBox.Show("You must select a value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If IsNumeric(TextBox1.Text) = False Then
            MessageBox.Show("You must insert a valid value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using conn As New SQLiteConnection("Data Source=" & AppPath & "\config.mvc;Password=" & CNpwInformation)
            conn.Open()
            Using trans = conn.BeginTransaction()
                Using command = conn.CreateCommand()
                    command.CommandText = "UPDATE tbl_Config SET Distance=@Distance, Volume=@Volume, MileageRate=@MileageRate WHERE DBPath =@DBPath"
                    ' Units are stored as item positions, and Options_Load maps them back through
                    ' Items(index), so reordering the combo items changes what saved rows mean.
                    command.Parameters.AddWithValue("@Distance", cb_distance.SelectedIndex)
                    command.Parameters.AddWithValue("@Volume", cb_volume.SelectedIndex)
                    ' The rate is stored as the raw text, in the current culture's number format.
                    command.Parameters.AddWithValue("@MileageRate", TextBox1.Text)
                    command.Parameters.AddWithValue("@DBPath", filepath)
                    command.ExecuteNonQuery()
                End Using
                trans.Commit()
            End Using
            conn.Close()
        End Using
        ' The row is committed before frm_Main rereads options and reopens the database, so both
        ' calls see the new values.
        optionsNotSet = "0"

        frm_Main.getOptions()
        frm_Main.opendatabase()

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim conn As New SQLiteConnection("Data Source=" & AppPath & "\config.mvc;Password=" & CNpwInformation)
        Dim command As SQLiteCommand

        Dim reader As SQLiteDataReader = Nothing

        Dim query As String


        Try

            query = "SELECT * FROM tbl_Config"
            command = New SQLiteCommand(query, conn)

            conn.Open()

            reader = command.ExecuteReader()
            ' Only the first row is read, with columns taken by position: 1 is the distance index,
            ' 2 the volume index and 3 the rate. If there is no row, reading reader(1) throws and
            ' the catch handles it.
            reader.Read()

            If reader(1) Is DBNull.Value = False Then

                cb_distance.SelectedItem = cb_distance.Items(CInt(reader(1).ToString))
                cb_volume.SelectedItem = cb_volume.Items(CInt(reader(2).ToString))
                TextBox1.Text = reader(3).ToString
            Else
                ' A null distance column means the options were never saved.
                optionsNotSet = "1"
                MessageBox.Show("Please configure the application, Extras -> Options...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            reader.Close()
            conn.Close()
        Catch ex As Exception

            ' A missing file, wrong password or out-of-range stored index all end up here. The
            ' reader and connection are closed by hand because they are not in Using blocks.
            MessageBox.Show("Please Configure the application", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If reader IsNot Nothing Then
                reader.Close()
            End If
            conn.Close()
        End Try


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MessageBox.Show("This is the per-mile (or per-kilometre) monetary amount you use for calculating trip expenses. Some people bill their employers or clients for business mileage on their vehicles. When you create a new trip, the total expense can be calculated automatically by multiplying the mileage rate and elapsed miles. In the US, this rate is usually 35 cents per mile.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("ActiveSync")
    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Non-numeric or empty text is replaced at once with the default 0.36, in the current
        ' culture's form ("0.36" or "0,36") so that CDec reads it back as 0.36.
        If IsNumeric(TextBox1.Text) = False Then
            ' Setting Text raises TextChanged again. For "abc", the nested call sees "" and sets
            ' 0.36, so this call's empty check then finds 0.36 and does nothing.
            TextBox1.Text = ""
        End If

        If TextBox1.Text = "" Then
            TextBox1.Text = CStr(0.36)
        End If
    End Sub

End Class
End Namespace
