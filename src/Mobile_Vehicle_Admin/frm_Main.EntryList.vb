' Fills the main form's entry list for the active vehicle from the tbl_Entry table of the SQLite
' file at filepath. ReadEntry first turns whichever date-range menu item is checked into values on
' the start_date and end_date pickers. It then passes those pickers and active_Vehicle as query
' parameters in whichever entry-type branch is checked. Each branch turns the matching rows into
' ListView1 rows, with an icon chosen from the type column, and writes the row count and filter
' names to the status strip. Option Strict Off lets database values read as strings be assigned
' straight to Decimal variables and placed into String arrays.
Option Strict Off

Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports System.Data.Sql

Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ListView1 and the status text from the checked menu items. The date range must be
    ''' set before the query runs, because the query reads the picker values. After the list is
    ''' filled it calls createList, checkReminderDate and reminderDialog in that order. It does so
    ''' even when no entry-type item is checked, and in that case the old list stays in place.
    ''' </summary>
    Public Sub ReadEntry()
        Dim Month_Sub As Integer = 0

        ' MinDate is lowered to 200 years back first so that the 150-year start used for All Dates
        ' is inside the picker's allowed range; setting Value below MinDate would throw.
        start_date.MinDate = New Date(Now.Year - 200, Now.Month, 1)

        ' Only the first checked range item in this chain applies. If none is checked, the pickers
        ' keep their current values and the range label is left unchanged.
        If AllDatesToolStripMenuItem.Checked = True Then
            ' A start 150 years back stands in for no lower limit, and the end is today at
            ' midnight.
            start_date.Value = New Date(Now.Year - 150, Now.Month, 1)
            end_date.Value = New Date(Now.Year, Now.Month, Now.Day)
            ToolStripStatusLabel5.Text = "Date Range: All Dates"
        ElseIf LastOneWeekToolStripMenuItem.Checked = True Then
            ' Subtracting the days from Now.Day gives zero or less during the first seven days of
            ' a month, and New Date then throws, which sends those days into the fallback below.
            Try
                start_date.Value = New Date(Now.Year, Now.Month, Now.Day - 7)
            Catch ex As Exception
                Try
                    ' The shortfall is counted back from the last day of the previous month. For
                    ' example, on March 3, 3 - 7 = -4, so Month_Sub is 4 and a 28-day February
                    ' gives February 24, exactly seven days earlier. On March 7 the shortfall is 0
                    ' and the start is February 28.
                    Month_Sub = Math.Abs(Now.Day - 7)
                    start_date.Value = New Date(Now.Year, (Now.Month - 1), (Date.DaysInMonth(Now.Year, (Now.Month - 1)) - Month_Sub))
                Catch ex1 As Exception
                    Month_Sub = Math.Abs(Now.Day - 7)
                    start_date.Value = New Date((Now.Year - 1), 12, (Date.DaysInMonth(Now.Year - 1, 12) - Month_Sub))
                End Try
            End Try
            end_date.Value = New Date(Now.Year, Now.Month, Now.Day)
            ToolStripStatusLabel5.Text = "Date Range: " & start_date.Value.ToShortDateString & " - " & end_date.Value.ToShortDateString
        ElseIf LastTwoWeeksToolStripMenuItem.Checked = True Then
            Try
                ' Same scheme as the one-week branch but with fourteen days: any day of the month
                ' up to 14 falls through to the previous month. For example, April 10 gives a
                ' shortfall of 4, and March 31 - 4 = March 27.
                start_date.Value = New Date(Now.Year, Now.Month, Now.Day - 14)
            Catch ex As Exception
                Try
                    Month_Sub = Math.Abs(Now.Day - 14)
                    start_date.Value = New Date(Now.Year, (Now.Month - 1), (Date.DaysInMonth(Now.Year, (Now.Month - 1)) - Month_Sub))
                Catch ex1 As Exception
                    Month_Sub = Math.Abs(Now.Day - 14)
                    start_date.Value = New Date((Now.Year - 1), 12, (Date.DaysInMonth(Now.Year - 1, 12) - Month_Sub))
                End Try
            End Try
            end_date.Value = New Date(Now.Year, Now.Month, Now.Day)
            ToolStripStatusLabel5.Text = "Date Range: " & start_date.Value.ToShortDateString & " - " & end_date.Value.ToShortDateString
        ElseIf MonthToDateToolStripMenuItem.Checked = True Then
            start_date.Value = New Date(Now.Year, Now.Month, 1)
            end_date.Value = New Date(Now.Year, Now.Month, Now.Day)
            ToolStripStatusLabel5.Text = "Date Range: " & start_date.Value.ToShortDateString & " - " & end_date.Value.ToShortDateString
        ElseIf YearToDateToolStripMenuItem.Checked = True Then
            start_date.Value = New Date(Now.Year, 1, 1)
            end_date.Value = New Date(Now.Year, Now.Month, Now.Day)
            ToolStripStatusLabel5.Text = "Date Range: " & start_date.Value.ToShortDateString & " - " & end_date.Value.ToShortDateString
        ElseIf CustomDatesToolStripMenuItem.Checked = True Then
            ' Custom dates keep whatever the user left in the pickers; only the label is
            ' refreshed.
            ToolStripStatusLabel5.Text = "Date Range: " & start_date.Value.ToShortDateString & " - " & end_date.Value.ToShortDateString
        End If

        ' entries_shown counts every row read from the reader, including rows a filtered branch
        ' skips, while ListView1.Items.Count counts only the rows added.
        Dim entries_shown As Integer = 0
        Dim sqlquery As String
        Dim command As SQLiteCommand
        Dim DBcon As SQLiteConnection
        Dim reader As SQLiteDataReader
        Dim entry_value As Decimal
        Dim per_volume As Decimal

        ' The five entry-type branches run the same query and differ only in which values of
        ' column 6 they keep. Column 6 holds the entry type as text, with "1" to "4" handled here;
        ' a row with any other value is read but never shown.
        If AllEntriesToolStripMenuItem.Checked = True Then
            ' A new connection is made on each call, from filepath and the password held in
            ' CNpwInformation.
            DBcon = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ListView1.Items.Clear()
            ' The dates are bound as yyyy-MM-dd text, so the >= and <= tests compare strings. They
            ' order correctly as dates when the Date column stores the same zero-padded form. Both
            ' ends of the range are inclusive.
            sqlquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            command = New SQLiteCommand(sqlquery, DBcon)
            command.Parameters.AddWithValue("@vehicle", active_Vehicle)
            command.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            command.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            DBcon.Open()
            reader = command.ExecuteReader()

            ' BeginUpdate stops ListView1 from repainting for each added row until EndUpdate.
            ListView1.BeginUpdate()
            While (reader.Read())
                entries_shown = entries_shown + 1
                ' A row is added while no more than three rows have been read, or once the list
                ' already holds more than three items. Rows can be added only during the first
                ' three reads, so the list never holds more than three items. With five type-1
                ' rows, reads 1 to 3 are added; on read 4 the count is 3, so nothing more is
                ' added.
                If entries_shown <= 3 Or ListView1.Items.Count > 3 Then
                    If reader.Item(6).ToString = "2" Then
                        If reader.Item(7).ToString = "" Then
                            ' Under Option Strict Off the text of column 8 converts implicitly to
                            ' Decimal. An empty or non-numeric value throws InvalidCastException
                            ' here, and the remaining rows are not loaded.
                            entry_value = reader.Item(8).ToString
                            ' Sub-items from left to right are: column 3; column 1; column 4
                            ' rounded to a whole number with FormatNumber; column 8 as currency in
                            ' the current culture; and column 0. The image index is the type minus
                            ' one, so types 1 to 4 use images 0 to 3. Each row gets its own
                            ' 8.25-point font.
                            Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        Else
                            entry_value = reader.Item(8).ToString
                            ' When column 7 has text it is appended to column 1 in parentheses, so
                            ' "Brakes" and "Shop" give "Brakes (Shop)".
                            Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, String.Concat(reader.Item(1).ToString, " (", reader.Item(7).ToString, ")"), FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        End If
                    ElseIf reader.Item(6).ToString = "4" Then
                        entry_value = reader.Item(8).ToString
                        ' Type 4 rows also read column 10 as a per-unit price, converted to
                        ' Decimal in the same way as the amount.
                        per_volume = reader.Item(10).ToString
                        ' The second column is built from column 9, the text in Volume, the price,
                        ' and column 7 in parentheses. For example, 12.5, Volume holding
                        ' "Gallons", 3.10 and "Station" give "12.5 Gallons @ $3.10 (Station)" in a
                        ' US culture. Column 7 is shown even when it is empty, which gives "()".
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(9).ToString & " " & Volume & " @ " & String.Format("{0:C}", per_volume) & " (" & reader.Item(7).ToString & ")", FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    ElseIf reader.Item(6).ToString = "1" Then
                        entry_value = reader.Item(8).ToString
                        ' Type 1 rows never show column 7, even when it has text.
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    ElseIf reader.Item(6).ToString = "3" Then
                        If reader.Item(7).ToString = "" Then
                            entry_value = reader.Item(8).ToString
                            Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        Else
                            entry_value = reader.Item(8).ToString
                            Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, String.Concat(reader.Item(1).ToString, " (", reader.Item(7).ToString, ")"), FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        End If
                    End If
                End If
            End While
            ListView1.EndUpdate()

            ' The reader is closed before the connection, and both are closed before the status
            ' labels are written from the list count.
            reader.Close()
            DBcon.Close()
            ' Zero and more than one both read "Entries"; only a count of exactly one uses the
            ' singular.
            If ListView1.Items.Count > 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            ElseIf ListView1.Items.Count = 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entry"
            ElseIf ListView1.Items.Count = 0 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            End If
            ToolStripStatusLabel3.Text = "Entry Type: All Entries"
        ElseIf FuelEntriesToolStripMenuItem.Checked = True Then
            DBcon = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ListView1.Items.Clear()
            sqlquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            command = New SQLiteCommand(sqlquery, DBcon)
            command.Parameters.AddWithValue("@vehicle", active_Vehicle)
            command.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            command.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            DBcon.Open()
            reader = command.ExecuteReader()

            ListView1.BeginUpdate()
            While (reader.Read())
                entries_shown = entries_shown + 1
                ' The three-read limit is tested before the type. Rows of other types among the
                ' first three reads therefore use up reads without adding items, and if none of
                ' the first three rows is type 4, the fuel view stays empty.
                If (entries_shown <= 3 Or ListView1.Items.Count > 3) AndAlso (reader.Item(6).ToString = "4") Then
                    entry_value = reader.Item(8).ToString
                    per_volume = reader.Item(10).ToString
                    Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(9).ToString & " " & Volume & " @ " & String.Format("{0:C}", per_volume) & " (" & reader.Item(7).ToString & ")", FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                End If
            End While
            ListView1.EndUpdate()

            reader.Close()
            DBcon.Close()
            If ListView1.Items.Count > 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            ElseIf ListView1.Items.Count = 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entry"
            ElseIf ListView1.Items.Count = 0 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            End If
            ToolStripStatusLabel3.Text = "Entry Type: Fuel Entries"
        ElseIf RepairsAndMaintenanceToolStripMenuItem.Checked = True Then
            DBcon = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ListView1.Items.Clear()
            sqlquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            command = New SQLiteCommand(sqlquery, DBcon)
            command.Parameters.AddWithValue("@vehicle", active_Vehicle)
            command.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            command.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            DBcon.Open()
            reader = command.ExecuteReader()

            ListView1.BeginUpdate()
            While (reader.Read())
                entries_shown = entries_shown + 1
                ' The repairs view keeps only type "2" rows, laid out like the type 2 case of the
                ' all-entries view.
                If (entries_shown <= 3 Or ListView1.Items.Count > 3) AndAlso (reader.Item(6).ToString = "2") Then
                    If reader.Item(7).ToString = "" Then
                        entry_value = reader.Item(8).ToString
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    Else
                        entry_value = reader.Item(8).ToString
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, String.Concat(reader.Item(1).ToString, " (", reader.Item(7).ToString, ")"), FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    End If
                End If
            End While
            ListView1.EndUpdate()

            reader.Close()
            DBcon.Close()
            If ListView1.Items.Count > 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            ElseIf ListView1.Items.Count = 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entry"
            ElseIf ListView1.Items.Count = 0 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            End If
            ToolStripStatusLabel3.Text = "Entry Type: Repairs and Maintenance"
        ElseIf TripsToolStripMenuItem.Checked = True Then
            DBcon = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ListView1.Items.Clear()
            sqlquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            command = New SQLiteCommand(sqlquery, DBcon)
            command.Parameters.AddWithValue("@vehicle", active_Vehicle)
            command.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            command.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            DBcon.Open()
            reader = command.ExecuteReader()

            ListView1.BeginUpdate()
            While (reader.Read())
                entries_shown = entries_shown + 1
                ' The trips view keeps only type "1" rows, with no column 7 text.
                If (entries_shown <= 3 Or ListView1.Items.Count > 3) AndAlso (reader.Item(6).ToString = "1") Then
                    entry_value = reader.Item(8).ToString
                    Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                End If
            End While
            ListView1.EndUpdate()

            reader.Close()
            DBcon.Close()
            If ListView1.Items.Count > 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            ElseIf ListView1.Items.Count = 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entry"
            ElseIf ListView1.Items.Count = 0 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            End If
            ToolStripStatusLabel3.Text = "Entry Type: Trips"
        ElseIf OtherExpensesToolStripMenuItem.Checked = True Then
            DBcon = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ListView1.Items.Clear()
            sqlquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
            command = New SQLiteCommand(sqlquery, DBcon)
            command.Parameters.AddWithValue("@vehicle", active_Vehicle)
            command.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
            command.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
            DBcon.Open()
            reader = command.ExecuteReader()

            ListView1.BeginUpdate()
            While (reader.Read())
                entries_shown = entries_shown + 1
                ' The other-expenses view keeps only type "3" rows, with column 7 appended when
                ' present.
                If (entries_shown <= 3 Or ListView1.Items.Count > 3) AndAlso (reader.Item(6).ToString = "3") Then
                    If reader.Item(7).ToString = "" Then
                        entry_value = reader.Item(8).ToString
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, reader.Item(1).ToString, FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    Else
                        entry_value = reader.Item(8).ToString
                        Me.ListView1.Items.Add(New ListViewItem(New String() {reader.Item(3).ToString, String.Concat(reader.Item(1).ToString, " (", reader.Item(7).ToString, ")"), FormatNumber(reader.Item(4).ToString, 0), String.Format("{0:C}", entry_value), reader.Item(0)}, Convert.ToInt32(reader.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                    End If
                End If
            End While
            ListView1.EndUpdate()

            reader.Close()
            DBcon.Close()
            If ListView1.Items.Count > 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            ElseIf ListView1.Items.Count = 1 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entry"
            ElseIf ListView1.Items.Count = 0 Then
                ToolStripStatusLabel2.Text = ListView1.Items.Count.ToString & " Entries"
            End If
            ToolStripStatusLabel3.Text = "Entry Type: Other Expenses"
        End If

        ' These calls run after the list and status labels have been rebuilt, and they also run
        ' when no entry-type branch matched.
        createList()

        checkReminderDate()
        reminderDialog()

    End Sub

End Class
End Namespace
