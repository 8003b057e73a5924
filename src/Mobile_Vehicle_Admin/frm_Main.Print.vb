' Builds and prints a report of the active vehicle's log entries when this menu item is clicked.
' The handler checks that the on-screen list has entries, shows a modal dialog, then creates a
' printable list view with five columns. The checked filter item picks one of five nearly
' identical branches. Each branch reads tbl_Entry rows for the active vehicle between the two date
' pickers and turns qualifying rows into list items according to the entry type. Each branch's
' Finally closes the reader and connection, and the list is printed only after the chosen branch
' finishes without an exception.
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Stops early with an information message when ListView1 is empty, so no dialog appears
        ' and no connection is opened.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be printed.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Try
            ' The dialog is shown modally and its result is not read, so the report continues
            ' however the dialog is closed.
            Dim frm_MD As New frm_ManagedNG
            frm_MD.ShowDialog()
            'Print sub
            Dim pl As New PrintableListView.PrintableListView
            ' Both values are reassigned from the current row before each use, so nothing carries
            ' over between rows.
            Dim unitPrice As Decimal
            Dim amount As Decimal
            pl.FitToPage = True
            ' The image indexes set on each item below point into ImageList2 and are computed as
            ' entry type minus one.
            pl.SmallImageList = Me.ImageList2
            ' i counts every row the reader returns in the chosen branch, matching or not, and
            ' drives the row limit in each loop.
            Dim i As Integer = 0
            pl.GridLines = True
            ' The widths add up to 882: 80 for the date, 520 for the description, and 94 each for
            ' the three right-aligned columns.
            pl.Columns.Add("Date", 80, HorizontalAlignment.Left)
            pl.Columns.Add("Description", 520, HorizontalAlignment.Left)
            pl.Columns.Add("Odometer", 94, HorizontalAlignment.Right)
            pl.Columns.Add("Amount", 94, HorizontalAlignment.Right)
            pl.Columns.Add("Entry Type", 94, HorizontalAlignment.Right)
            ' The filter items are tested in this order, so if more than one is checked, the first
            ' match wins. If none is checked, no query runs and the list prints with headers only.
            If AllEntriesToolStripMenuItem.Checked Then
                ' The connection string is built from the form's filepath and CNpwInformation
                ' fields, and each branch opens its own connection.
                Dim con As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                pl.Items.Clear()
                'Make entries to all listviews
                Dim str As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
                Dim cmd As SQLiteCommand = New SQLiteCommand(str, con)
                cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                ' Both bounds are passed as yyyy-MM-dd text and the query compares them with >=
                ' and <=, so entries dated on the start and end days are included.
                cmd.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
                Dim rdr As SQLiteDataReader
                ' Open and ExecuteReader run before the inner Try, so the Finally below covers
                ' only the reading loop.
                con.Open()
                rdr = cmd.ExecuteReader
                Try
                    ' BeginUpdate pairs with the EndUpdate after the loop. An exception inside the
                    ' loop skips EndUpdate but still reaches the Finally.
                    pl.BeginUpdate()
                    Do While rdr.Read = True
                        i += 1
                        ' A row is added only while i is at most 3 and ListView1 holds at most 3
                        ' items. For example, with 2 items on screen and 5 rows returned, rows 1
                        ' to 3 are considered and rows 4 and 5 are skipped. With 4 items on
                        ' screen, no row is added.
                        If Not (i > 3 Or ListView1.Items.Count > 3) Then
                            ' Column 6 holds the entry type as text: 2 is repair and maintenance,
                            ' 4 is fuel, 1 is trips and 3 is other expenses. Any other value adds
                            ' nothing.
                            If rdr(6).ToString = "2" Then
                                ' When column 7 is not empty, it is appended to the description in
                                ' parentheses. The two arms differ only in that.
                                If rdr(7).ToString = "" Then
                                    ' The amount is parsed from text with the current culture. Empty
                                    ' or non-numeric text throws, the outer Catch shows the error, and
                                    ' nothing is printed.
                                    amount = CType(rdr(8).ToString(), Decimal)
                                    ' The row takes the date from column 3 and the description
                                    ' from column 1. The odometer comes from column 4, rounded by
                                    ' FormatNumber to a whole number, so 12345.6 prints as 12,346
                                    ' under a culture with comma grouping. The amount comes from
                                    ' column 8 in the current culture's currency format. The image
                                    ' index is the type minus one, so repair rows use image 1.
                                    pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Repair and Maintenance Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                                Else
                                    amount = CType(rdr(8).ToString(), Decimal)
                                    pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Repair and Maintenance Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                                End If
                            ElseIf rdr(6).ToString = "4" Then
                                amount = CType(rdr(8).ToString(), Decimal)
                                ' The unit price is parsed from column 10 the same way as the
                                ' amount, so non-numeric text there also ends the report through
                                ' the outer Catch.
                                unitPrice = CType(rdr(10).ToString(), Decimal)
                                ' The fuel description is the quantity from column 9, the Volume
                                ' text, "@", and the unit price as currency, followed by column 7
                                ' in parentheses, which is appended even when empty. For example,
                                ' 10.5 with a Volume of L and a price of 1.459 gives "10.5 L @
                                ' $1.46 (" plus column 7 plus ")" under US currency formatting.
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(9).ToString + " " + Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Fuel Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            ElseIf rdr(6).ToString = "1" Then
                                amount = CType(rdr(8).ToString(), Decimal)
                                ' Trip rows never append column 7, and type 1 gives image index 0.
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Trips Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            ElseIf rdr(6).ToString = "3" Then
                                ' This follows the same rule as the repair branch, with column 7
                                ' added in parentheses only when present. Other-expense rows get
                                ' image index 2.
                                If rdr(7).ToString = "" Then
                                    amount = CType(rdr(8).ToString(), Decimal)
                                    pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Other Expenses Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                                Else
                                    amount = CType(rdr(8).ToString(), Decimal)
                                    pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Other Expenses Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                                End If
                            End If
                        End If
                    Loop
                    ' EndUpdate is reached only when every row was read and parsed without an
                    ' exception.
                    pl.EndUpdate()
                Finally
                    rdr.Close()
                    con.Close()
                End Try
            ElseIf FuelEntriesToolStripMenuItem.Checked Then
                ' The fuel branch repeats the setup above. Only the row test and the row builder
                ' differ.
                Dim con As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                pl.Items.Clear()
                'Make entries to all listviews
                Dim str As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
                Dim cmd As SQLiteCommand = New SQLiteCommand(str, con)
                cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                cmd.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
                Dim rdr As SQLiteDataReader
                con.Open()
                rdr = cmd.ExecuteReader
                Try
                    pl.BeginUpdate()
                    Do While rdr.Read = True
                        i += 1
                        ' The type test is combined with the row limit, so i still counts non-fuel
                        ' rows. For example, if the rows come back as trip, fuel, repair, fuel,
                        ' only the second row is printed.
                        If Not (i > 3 Or ListView1.Items.Count > 3) AndAlso rdr(6).ToString = "4" Then
                            amount = CType(rdr(8).ToString(), Decimal)
                            unitPrice = CType(rdr(10).ToString(), Decimal)
                            ' This builds the same fuel row as the all-entries branch, with image
                            ' index 3.
                            pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(9).ToString + " " + Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Fuel Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        End If
                    Loop
                    pl.EndUpdate()
                Finally
                    rdr.Close()
                    con.Close()
                End Try
            ElseIf RepairsAndMaintenanceToolStripMenuItem.Checked Then
                Dim con As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                pl.Items.Clear()
                'Make entries to all listviews
                Dim str As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
                Dim cmd As SQLiteCommand = New SQLiteCommand(str, con)
                cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                cmd.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
                Dim rdr As SQLiteDataReader
                con.Open()
                rdr = cmd.ExecuteReader
                Try
                    pl.BeginUpdate()
                    Do While rdr.Read = True
                        i += 1
                        ' The repair-only filter uses the same three-row window counted over every
                        ' returned row. The description gets column 7 in parentheses only when
                        ' that column is not empty.
                        If Not (i > 3 Or ListView1.Items.Count > 3) AndAlso rdr(6).ToString = "2" Then
                            If rdr(7).ToString = "" Then
                                amount = CType(rdr(8).ToString(), Decimal)
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Repair and Maintenance Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                amount = CType(rdr(8).ToString(), Decimal)
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Repair and Maintenance Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        End If
                    Loop
                    pl.EndUpdate()
                Finally
                    rdr.Close()
                    con.Close()
                End Try
            ElseIf TripsToolStripMenuItem.Checked Then
                Dim con As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                pl.Items.Clear()
                'Make entries to all listviews
                Dim str As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
                Dim cmd As SQLiteCommand = New SQLiteCommand(str, con)
                cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                cmd.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
                Dim rdr As SQLiteDataReader
                con.Open()
                rdr = cmd.ExecuteReader
                Try
                    pl.BeginUpdate()
                    Do While rdr.Read = True
                        i += 1
                        ' The trip-only filter labels its rows "Trip Entry", while the all-entries
                        ' branch writes "Trips Entry" for the same type.
                        If Not (i > 3 Or ListView1.Items.Count > 3) AndAlso rdr(6).ToString = "1" Then
                            amount = CType(rdr(8).ToString(), Decimal)
                            pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Trip Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                        End If
                    Loop
                    pl.EndUpdate()
                Finally
                    rdr.Close()
                    con.Close()
                End Try
            ElseIf OtherExpensesToolStripMenuItem.Checked Then
                Dim con As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
                pl.Items.Clear()
                'Make entries to all listviews
                Dim str As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@start AND Date<=@end"
                Dim cmd As SQLiteCommand = New SQLiteCommand(str, con)
                cmd.Parameters.AddWithValue("@vehicle", active_Vehicle)
                cmd.Parameters.AddWithValue("@start", start_date.Value.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@end", end_date.Value.ToString("yyyy-MM-dd"))
                Dim rdr As SQLiteDataReader
                con.Open()
                rdr = cmd.ExecuteReader
                Try
                    pl.BeginUpdate()
                    Do While rdr.Read = True
                        i += 1
                        ' The other-expenses filter uses the same three-row window over all
                        ' returned rows and the same optional column 7 suffix as the all-entries
                        ' branch.
                        If Not (i > 3 Or ListView1.Items.Count > 3) AndAlso rdr(6).ToString = "3" Then
                            If rdr(7).ToString = "" Then
                                amount = CType(rdr(8).ToString(), Decimal)
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString, FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Other Expenses Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                amount = CType(rdr(8).ToString(), Decimal)
                                pl.Items.Add(New ListViewItem(New String() {rdr(3).ToString, rdr(1).ToString + " (" + rdr(7).ToString + ")", FormatNumber(rdr(4).ToString, 0), String.Format("{0:C}", amount), "Other Expenses Entry"}, Convert.ToInt32(rdr(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        End If
                    Loop
                    pl.EndUpdate()
                Finally
                    rdr.Close()
                    con.Close()
                End Try
            End If
            ' Printing runs only if every step above succeeded. Any exception is shown by the
            ' Catch.
            pl.Print()
        Catch ex As Exception
            ' Only the exception's message text is shown, and the partly built report list is
            ' discarded.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
