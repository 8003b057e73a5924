' Builds a printable report of the current vehicle's log entries and opens it in print preview.
' The handler first checks that the on-screen list ListView1 has entries, then shows the
' frm_ManagedNG dialog modally. It then creates a PrintableListView with five fixed columns and
' fills it from tbl_Entry for the active vehicle between the start_date and end_date pickers.
' Which rows are kept depends on which of five report menu items is checked, tested in order. Any
' exception along the way ends the run with an error message box and no preview.
Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports QSS.Components.Windows.Forms
Imports System.Drawing.Printing
Imports PrintableListView
Imports System.Windows.Forms

Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns each tbl_Entry row into one printable row by reading fixed column positions. Column 3
    ''' fills Date, 1 fills Description, 4 fills Odometer, 8 fills Amount and 6 holds the entry type
    ''' code. The type code picks the label text and the icon, and some types add text from columns
    ''' 7, 9 and 10 to the description.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        ' Only the on-screen list is checked here, not the database. An empty ListView1 stops the
        ' handler before the dialog or any query runs.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no entries that can be printed.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If

        Try

            ' Shared by every branch. Each row sets it again from column 8 before it is formatted,
            ' so no value carries over from one row to the next.
            Dim Cost As Decimal
            ' Counts rows read from the reader, not rows added to the report. It is set to 0
            ' below, and only one branch runs per call.
            Dim counter As Integer


            '#########################################################################
            '
            'Verify constraints.
            '
            '#########################################################################
            Dim frmNGRange As New frm_ManagedNG
            ' ShowDialog blocks, so the query below reads the date pickers and Config values only
            ' after this dialog has closed.
            frmNGRange.ShowDialog()

            '#########################################################################
            '
            'all entries, pop list and print.
            '
            '#########################################################################
            Dim plv As New PrintableListView.PrintableListView

            ' Preview or print the list.
            counter = 0

            ' The five column widths add up to 882 (80 + 520 + 94 × 3).
            plv.FitToPage = True

            ' Each added item uses an image index into this list, taken from the entry type code
            ' minus one.
            plv.SmallImageList = ImageList2
            plv.GridLines = True

            plv.Columns.Add("Date", 80, HorizontalAlignment.Left) ' Left aligned
            plv.Columns.Add("Description", 520, HorizontalAlignment.Left) ' Left aligned
            plv.Columns.Add("Odometer", 94, HorizontalAlignment.Right)
            plv.Columns.Add("Amount", 94, HorizontalAlignment.Right)
            plv.Columns.Add("Entry Type", 94, HorizontalAlignment.Right)


            '############################################################################################################################################################################
            '
            'If the user wants all entries, then pull all entries from the current vehicle.
            '
            '############################################################################################################################################################################
            If AllEntriesToolStripMenuItem.Checked = True Then

                ' Each branch builds its own connection from Config.filepath and
                ' Config.CNpwInformation, and its Finally block closes it.
                Dim CN2 As New Data.SQLite.SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)

                plv.Items.Clear()

                ' Both date bounds are inclusive. The parameters are yyyy-MM-dd text, so with
                ' dates stored in that form, text order matches calendar order.
                Dim SQLString As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@StartDate AND Date<=@EndDate"
                Dim CMD2 As New Data.SQLite.SQLiteCommand(SQLString, CN2)
                ' A Nothing active vehicle is sent as an empty string rather than a null
                ' parameter. An SQL equality test against NULL would never match.
                CMD2.Parameters.AddWithValue("@Vehicle", If(Config.active_Vehicle, ""))
                CMD2.Parameters.AddWithValue("@StartDate", Me.start_date.Value.ToString("yyyy-MM-dd"))
                CMD2.Parameters.AddWithValue("@EndDate", Me.end_date.Value.ToString("yyyy-MM-dd"))

                ' This Open is outside the inner Try. If it fails, the outer Catch reports it, and
                ' the reader is never created.
                CN2.Open()
                Dim DR2 As Data.SQLite.SQLiteDataReader
                DR2 = CMD2.ExecuteReader

                Try
                    plv.BeginUpdate()

                    ' Reading stops once the reader runs out of rows. Each pass checks the skip
                    ' test first and then the type code.
                    While (DR2.Read = True)
                        counter += 1

                        ' Once more than three rows have been read, each further row jumps to the
                        ' end of the loop without being added. If ListView1 holds more than three
                        ' items, every row is skipped. Example: five matching rows with ListView1
                        ' at 2 items gives counter values 1 to 5, and only rows 1 to 3 are added.
                        If counter > 3 Or ListView1.Items.Count > 3 Then
                            GoTo Stuck
                        End If

                        ' The type code is compared as text, so a stored 2 and a stored "2" both
                        ' match. Any code other than 1 to 4 adds nothing.
                        If DR2.Item(6).ToString = "2" Then
                            ' An empty column 7 leaves the description alone. Otherwise column 7
                            ' is appended in parentheses, as in "Oil change (front)".
                            If DR2.Item(7).ToString = "" Then
                                ' The amount text is converted to Decimal implicitly. A blank or
                                ' non-numeric amount throws, which ends the whole report with a
                                ' message instead of a preview.
                                Cost = DR2.Item(8).ToString()
                                ' FormatNumber with 0 digits rounds the odometer and adds group
                                ' separators, so "12345.6" prints as 12,346 in an en-US culture.
                                ' The {0:C} format uses the current culture's currency style. The
                                ' icon index is code 2 minus 1, which is 1.
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Repair and Maintenance Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                Cost = DR2.Item(8).ToString
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Repair and Maintenance Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        ElseIf DR2.Item(6).ToString = "4" Then
                            ' Fuel rows (code 4) build the description from column 9, the
                            ' Config.Volume text, the column 10 rate as currency and column 7 in
                            ' parentheses. Column 9 "12.5" with rate 1.4 gives "12.5 <volume> @
                            ' $1.40 (…)" in en-US.
                            Cost = DR2.Item(8).ToString
                            ' Like the amount, the rate is converted from text to Decimal
                            ' implicitly, so a blank or non-numeric column 10 throws and ends the
                            ' report.
                            Dim rate As Decimal = DR2.Item(10).ToString
                            plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(9).ToString & " " & Config.Volume & " @ " & String.Format("{0:C}", rate) & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Fuel Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                        ElseIf DR2.Item(6).ToString = "1" Then
                            ' Trip rows (code 1) use icon index 0 and take the description from
                            ' column 1 only.
                            Cost = DR2.Item(8).ToString()
                            plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Trips Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                        ElseIf DR2.Item(6).ToString = "3" Then
                            ' Other expense rows (code 3) follow the same description rule as code
                            ' 2 and use icon index 2.
                            If DR2.Item(7).ToString = "" Then
                                Cost = DR2.Item(8).ToString()
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Other Expenses Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                Cost = DR2.Item(8).ToString()
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Other Expenses Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        End If
' Target of the skip jump above. It lands just before End While, so the loop goes on reading, and
' the reader is still drained to the end.
Stuck:
                    End While

                    ' EndUpdate runs only if the loop finishes without an exception. On failure
                    ' plv is never previewed, so the lost EndUpdate has no visible effect.
                    plv.EndUpdate()

                Finally
                    ' The reader is closed before its connection. Both closes run even when a row
                    ' conversion throws, and that exception then reaches the outer Catch.
                    DR2.Close()
                    CN2.Close()
                End Try

                '############################################################################################################################################################################
                '
                'If the user wants all fuel entries, then pull all entries from the current vehicle.
                '
                '############################################################################################################################################################################
            ElseIf FuelEntriesToolStripMenuItem.Checked = True Then

                ' Runs the same date-range query as the all-entries branch but keeps only code 4
                ' rows. Skipped rows still count toward the three-row limit.
                Dim CN2 As New Data.SQLite.SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)

                plv.Items.Clear()

                Dim SQLString As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@StartDate AND Date<=@EndDate"
                Dim CMD2 As New Data.SQLite.SQLiteCommand(SQLString, CN2)
                CMD2.Parameters.AddWithValue("@Vehicle", If(Config.active_Vehicle, ""))
                CMD2.Parameters.AddWithValue("@StartDate", Me.start_date.Value.ToString("yyyy-MM-dd"))
                CMD2.Parameters.AddWithValue("@EndDate", Me.end_date.Value.ToString("yyyy-MM-dd"))

                CN2.Open()
                Dim DR2 As Data.SQLite.SQLiteDataReader
                DR2 = CMD2.ExecuteReader

                Try
                    plv.BeginUpdate()

                    While (DR2.Read = True)
                        counter += 1

                        If counter > 3 Or ListView1.Items.Count > 3 Then
                            GoTo Stuck2
                        End If

                        ' The fuel row is built the same way as in the all-entries branch,
                        ' including the implicit Decimal conversion of columns 8 and 10.
                        If DR2.Item(6).ToString = "4" Then
                            Cost = DR2.Item(8).ToString()
                            Dim rate As Decimal = DR2.Item(10).ToString
                            plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(9).ToString & " " & Config.Volume & " @ " & String.Format("{0:C}", rate) & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Fuel Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                        End If
Stuck2:
                    End While

                    plv.EndUpdate()

                Finally
                    DR2.Close()
                    CN2.Close()
                End Try

                '############################################################################################################################################################################
                '
                'If the user wants all repairs and maintenance entries, then pull all entries from the current vehicle.
                '
                '############################################################################################################################################################################
            ElseIf RepairsAndMaintenanceToolStripMenuItem.Checked = True Then

                ' Runs the same query and keeps only code 2 rows, using the same description rule
                ' as the all-entries branch.
                Dim CN2 As New Data.SQLite.SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)

                plv.Items.Clear()

                Dim SQLString As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@StartDate AND Date<=@EndDate"
                Dim CMD2 As New Data.SQLite.SQLiteCommand(SQLString, CN2)
                CMD2.Parameters.AddWithValue("@Vehicle", If(Config.active_Vehicle, ""))
                CMD2.Parameters.AddWithValue("@StartDate", Me.start_date.Value.ToString("yyyy-MM-dd"))
                CMD2.Parameters.AddWithValue("@EndDate", Me.end_date.Value.ToString("yyyy-MM-dd"))

                CN2.Open()
                Dim DR2 As Data.SQLite.SQLiteDataReader
                DR2 = CMD2.ExecuteReader

                Try
                    plv.BeginUpdate()

                    While (DR2.Read = True)
                        counter += 1

                        ' The counter counts every row read, so a code 2 row that comes after
                        ' three other rows is not printed.
                        If counter > 3 Or ListView1.Items.Count > 3 Then
                            GoTo Stuck3
                        End If

                        If DR2.Item(6).ToString = "2" Then
                            If DR2.Item(7).ToString = "" Then
                                Cost = DR2.Item(8).ToString()
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Repair and Maintenance Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                Cost = DR2.Item(8).ToString
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Repair and Maintenance Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        End If
Stuck3:
                    End While

                    plv.EndUpdate()

                Finally
                    DR2.Close()
                    CN2.Close()
                End Try

                '############################################################################################################################################################################
                '
                'If the user wants all trips entries, then pull all entries from the current vehicle.
                '
                '############################################################################################################################################################################
            ElseIf TripsToolStripMenuItem.Checked = True Then

                ' Runs the same query and keeps only code 1 rows. This branch labels them "Trip
                ' Entry".
                Dim CN2 As New Data.SQLite.SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)

                plv.Items.Clear()

                Dim SQLString As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@StartDate AND Date<=@EndDate"
                Dim CMD2 As New Data.SQLite.SQLiteCommand(SQLString, CN2)
                CMD2.Parameters.AddWithValue("@Vehicle", If(Config.active_Vehicle, ""))
                CMD2.Parameters.AddWithValue("@StartDate", Me.start_date.Value.ToString("yyyy-MM-dd"))
                CMD2.Parameters.AddWithValue("@EndDate", Me.end_date.Value.ToString("yyyy-MM-dd"))

                CN2.Open()
                Dim DR2 As Data.SQLite.SQLiteDataReader
                DR2 = CMD2.ExecuteReader

                Try
                    plv.BeginUpdate()

                    While (DR2.Read = True)
                        counter += 1

                        If counter > 3 Or ListView1.Items.Count > 3 Then
                            GoTo Stuck4
                        End If

                        If DR2.Item(6).ToString = "1" Then
                            Cost = DR2.Item(8).ToString()
                            plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Trip Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                        End If
Stuck4:
                    End While

                    plv.EndUpdate()

                Finally
                    DR2.Close()
                    CN2.Close()
                End Try
                '############################################################################################################################################################################
                '
                'If the user wants all other expenses entries, then pull all entries from the current vehicle.
                '
                '############################################################################################################################################################################
            ElseIf OtherExpensesToolStripMenuItem.Checked = True Then

                ' Runs the same query and keeps only code 3 rows, with column 7 appended in
                ' parentheses when it is not empty.
                Dim CN2 As New Data.SQLite.SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)

                plv.Items.Clear()

                Dim SQLString As String = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@StartDate AND Date<=@EndDate"
                Dim CMD2 As New Data.SQLite.SQLiteCommand(SQLString, CN2)
                CMD2.Parameters.AddWithValue("@Vehicle", If(Config.active_Vehicle, ""))
                CMD2.Parameters.AddWithValue("@StartDate", Me.start_date.Value.ToString("yyyy-MM-dd"))
                CMD2.Parameters.AddWithValue("@EndDate", Me.end_date.Value.ToString("yyyy-MM-dd"))

                CN2.Open()
                Dim DR2 As Data.SQLite.SQLiteDataReader
                DR2 = CMD2.ExecuteReader

                Try
                    plv.BeginUpdate()

                    While (DR2.Read = True)
                        counter += 1

                        If counter > 3 Or ListView1.Items.Count > 3 Then
                            GoTo Stuck5
                        End If

                        If DR2.Item(6).ToString = "3" Then
                            If DR2.Item(7).ToString = "" Then
                                Cost = DR2.Item(8).ToString()
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString, FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Other Expenses Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            Else
                                Cost = DR2.Item(8).ToString()
                                plv.Items.Add(New ListViewItem(New String() {DR2.Item(3).ToString, DR2.Item(1).ToString & " (" & DR2.Item(7).ToString & ")", FormatNumber(DR2.Item(4).ToString, 0), String.Format("{0:C}", Cost), "Other Expenses Entry"}, Convert.ToInt32(DR2.Item(6).ToString) - 1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))))
                            End If
                        End If
Stuck5:
                    End While

                    plv.EndUpdate()

                Finally
                    DR2.Close()
                    CN2.Close()
                End Try

            End If

            ' Reached only when no exception was thrown. All branch connections are already
            ' closed, so the preview works only from the items held in plv.
            plv.PrintPreview()

        Catch ex As Exception
            ' Reports any failure from the query, the implicit conversions, Convert.ToInt32 on the
            ' type code or the preview itself. Only the exception message is shown, and nothing is
            ' printed.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
