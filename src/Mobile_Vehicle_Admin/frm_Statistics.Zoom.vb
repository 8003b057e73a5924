Imports VB = Microsoft.VisualBasic
Imports SoftwareFX.ChartFX.Lite
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits Form

    ''' <summary>
    ''' Builds one chart in zoom.Chart1 from the ComboBox1 selection (indexes 0 to 10) and the date
    ''' range, then shows it. The chart is first emptied and titled after the selection, so a range
    ''' without entries shows no points. Any other index runs no query.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' The dialog is modal, so the queries below run only after it closes. They use
        ' active_Vehicle and the date pickers as they are at that point.
        Dim m As New frm_ManagedNG
        m.ShowDialog()
        ' A form shown with ShowDialog is only hidden when it closes, so it is released here.
        ' Nothing is read from m afterwards.
        m.Dispose()
        Dim myConnection As SQLiteConnection

        ' The connection string is built from the shared filepath and CNpwInformation values.
        ' Creating the object does not open the database; that happens only inside the chosen
        ' branch.
        myConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        ' Using disposes the connection when the block is left, whether the branch finishes or
        ' throws. The Close calls inside only end each pass, so the same object can be opened
        ' again.
        Using myConnection

            Dim oneQuery As String
            ' Count of rows from the counting pass. It is passed to OpenData as the number of
            ' points, so in each branch it has to be set before the fill loop starts.
            Dim noRecords As Decimal = 0

            Dim myCommand As SQLiteCommand
            Dim reader As SQLiteDataReader
            ' 1-based position of the current row in the fill pass. Row - 1 is both the point
            ' index and the legend index, so the first row read lands at point 0.
            Dim Row As Decimal = 0

            ' Resetting makes the Y axis scale get worked out again from the new values instead of
            ' keeping the scale of an earlier chart.
            zoom.Chart1.AxisY.ResetScale()
            ' Opening with a point count of 0 and COD.Remove drops the points left from the last
            ' chart, so every selection starts from an empty data set.
            zoom.Chart1.OpenData(COD.Values Or COD.Remove, 1, 0)
            ' This CloseData pairs with the OpenData just above, using the same COD.Values flag,
            ' and ends that update.
            zoom.Chart1.CloseData(COD.Values)
            ' This title stays only when no row matches, because each fill loop replaces it inside
            ' its row loop. For example, a date range with no entries shows no points under the
            ' ComboBox1 text.
            zoom.Chart1.AxisX.Title.Text = ComboBox1.Text
            ' The branches differ only in the Type filter, the column read and the axis title.
            ' Selections 0, 5 and 6 read Type '4', 1 and 7 read Type '3', 2 and 8 read Type '2',
            ' and 3 and 9 read Type '1'. Selections 4 and 10 have no Type filter. SelectedIndex is
            ' -1 when nothing is selected, and that matches no branch.
            If ComboBox1.SelectedIndex = 0 Then
                ' Dates are compared as text in yyyy-MM-dd form. That order matches the calendar only
                ' while the Date column is stored in the same form. Both ends of the range are
                ' inclusive, and the pickers' time of day is dropped.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                ' Only the vehicle name is a parameter; the two dates are already part of the SQL
                ' text. A new command and parameter are made for each pass, so the two passes
                ' share only the connection.
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                ' Each reader has its own Open and Close, and the reader is always closed before its
                ' connection.
                myConnection.Open()
                ' Counting starts from zero here, so the point count covers only the rows of this
                ' query.
                noRecords = 0
                reader = myCommand.ExecuteReader()
                ' The first pass only counts matching rows. OpenData needs the point count before any
                ' value is written, so the same query runs again below to fill the points. Both WHERE
                ' clauses must stay identical, or Row - 1 will not line up with the points opened.
                Do While reader.Read
                    ' With no matching rows, noRecords stays 0, the fill loop never runs, and the
                    ' chart stays as emptied above.
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                ' Closing lets the same connection object be opened again just below for the fill
                ' pass.
                myConnection.Close()

                ' The pickers are read a second time. They cannot change between the passes,
                ' because this handler runs on the UI thread and nothing here lets the form handle
                ' input before zoom.ShowDialog.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                ' Reset so the first row read in this pass gets Row 1 and so point index 0.
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        ' One series (the 1) of noRecords points is opened for each row, and only
                        ' point Row - 1 is written before CloseData. For example, with 3 matching rows
                        ' the points are filled at indexes 0, 1 and 2.
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' Columns are read by position from SELECT *, so adding or reordering columns
                        ' in tbl_Entry changes which value is charted. This selection charts column 10
                        ' of the Type '4' rows.
                        .Value(0, Row - 1) = reader(10)
                        ' This ends the update begun by the OpenData just above. The next row
                        ' starts a new OpenData and CloseData pair.
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            ' Gridlines and this title are set again on every row with the same
                            ' values, so one row or many give the same axis.
                            .Title.Text = "Average fuel cost"
                        End With
                        ' The legend label is the 1-based row number followed by column 3 of that row.
                        ' For example, the second row gives "2: " and then its column 3 value.
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                ' The branch ends with the connection closed; only the end of the Using block and
                ' zoom.ShowDialog follow.
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 1 Then
                ' Selections 1 and 7 read the same Type '3' rows and the same column 8. Only the axis
                ' title differs.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='3' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                ' The counting pass matches branch 0 except for Type '3'. Its count sizes the
                ' points written by the loop below.
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='3' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                ' Row is set before ExecuteReader here and after it in some other branches. Either
                ' order works, because Row is only read inside the loop.
                Row = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        ' noRecords is this branch's own count of Type '3' rows, so the loop
                        ' writes points 0 to noRecords - 1.
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average Other Expenses cost"
                        End With
                        ' Every branch builds the legend the same way from column 3, whatever
                        ' column it charts.
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()

            ElseIf ComboBox1.SelectedIndex = 2 Then
                ' Selections 2 and 8 read the same Type '2' rows and the same column 8. Only the axis
                ' title differs.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='2' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='2' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                Row = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' Column 8 is read here from Type '2' rows. For example, four such rows in
                        ' the range give four points at indexes 0 to 3, with legends starting "1:
                        ' " to "4: ".
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average repair and Maintenance cost"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()

            ElseIf ComboBox1.SelectedIndex = 3 Then
                ' Selections 3 and 9 read the same Type '1' rows and the same column 8. Only the axis
                ' title differs.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='1' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='1' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                Row = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average Trip cost"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 4 Then
                ' There is no Type filter here, so every entry type for the vehicle in the range is
                ' counted and charted.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                ' With no Type filter, the count includes rows of every type. So it is never lower
                ' than the count any single-type selection gives for the same vehicle and range.
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                Row = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' Distance is the only selection that charts column 4.
                        .Value(0, Row - 1) = reader(4)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Distance traveled"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 5 Then
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' This reads column 9 from the same Type '4' rows that selection 6 reads
                        ' column 8 from.
                        .Value(0, Row - 1) = reader(9)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total fuel consumed"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 6 Then
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' Column 8 of the Type '4' rows. Selection 0 charts column 10 from the same
                        ' rows.
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Fuel expense"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 7 Then
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='3' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='3' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Other Expenses"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 8 Then
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='2' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='2' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Repair and Maintenance expense"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 9 Then
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='1' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='1' AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Trip expense"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            ElseIf ComboBox1.SelectedIndex = 10 Then

                ' As with selection 4, there is no Type filter, so all entry types in the range are
                ' charted, here from column 8.
                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"
                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                noRecords = 0
                reader = myCommand.ExecuteReader()
                Do While reader.Read
                    noRecords = noRecords + 1
                Loop
                reader.Close()
                myConnection.Close()

                oneQuery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' AND Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "'"

                myCommand = New SQLiteCommand(oneQuery, myConnection)
                myCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
                myConnection.Open()
                reader = myCommand.ExecuteReader()
                Row = 0
                Do While reader.Read
                    Row = Row + 1
                    With zoom.Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, noRecords)
                        ' Column 8 is read here from rows of every type. Selections 1, 2, 3 and 6
                        ' to 9 each read it from one type only.
                        .Value(0, Row - 1) = reader(8)
                        .CloseData(COD.Values)
                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total overall expense"
                        End With
                        .SerLeg(Row - 1) = Row & ": " & reader(3)
                    End With
                Loop
                reader.Close()
                myConnection.Close()
            End If
        End Using
        ' This is reached only after every point has been written. ShowDialog blocks until the
        ' zoom window closes.
        zoom.ShowDialog()
    End Sub
End Class
End Namespace
