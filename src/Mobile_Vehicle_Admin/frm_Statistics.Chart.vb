' Charts one statistic from the SQLite table tbl_Entry, picked by ComboBox1.SelectedIndex, for the
' vehicle in active_Vehicle. charting reads the form-level values filepath, CNpwInformation and
' active_Vehicle, the two date pickers and the combo box, and only runs SELECT statements. Each of
' its eleven branches runs the same filtered query twice on one connection. The first pass only
' counts the matching rows. The second pass writes one chart value and one legend label per row,
' at point indexes 0 to count−1, into a data block sized by that count. The two passes must agree,
' so the query text and all three parameters are built identically in both.
Imports System.Data.SQLite
Imports SoftwareFX.ChartFX.Lite
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits Form


    ''' <summary>
    ''' Fills Chart1 with one point per logbook entry of active_Vehicle whose Date lies between the
    ''' two pickers, both ends inclusive. ComboBox1.SelectedIndex picks the entry Type, the column
    ''' plotted and the axis title. The chart is first emptied and titled after the selection, so
    ''' a range without entries shows no points. If the index is outside 0 to 10, for example -1
    ''' with nothing selected, no branch runs.
    ''' </summary>
    Public Sub charting()

        ' This one connection serves both passes of whichever branch runs. Each pass opens and
        ' closes it, and the Using block disposes it when the method returns or an exception
        ' leaves it.
        Using connection As New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
            ' rowNumber counts rows read in the drawing pass, starting at 1. It is reset to 0 in
            ' every branch before its loop, so the value left over from the counting pass never
            ' matters.
            Dim rowNumber As Decimal = 0
            ' pointCount holds the row total from the counting pass and sizes every OpenData call
            ' in the drawing pass. Both counters are Decimal and pass through CType to Integer at
            ' each chart call. They only ever hold whole numbers here, so nothing is rounded.
            Dim pointCount As Decimal = 0

            ' One reader variable is reused by both passes. It is closed before the connection is
            ' closed, so the connection can be opened again for the next command.
            Dim reader As SQLiteDataReader
            Dim db_sql As String
            Chart1.AxisY.ResetScale()
            Chart1.OpenData(COD.Values Or COD.Remove, 1, 0)
            Chart1.CloseData(COD.Values)
            ' This title remains only when no row matches or no branch runs. Every row written
            ' below replaces it with its branch's fixed title text.
            Chart1.AxisX.Title.Text = ComboBox1.Text
            ' Indexes share Type filters in pairs and triples. Indexes 0, 5 and 6 read Type '4'
            ' rows from columns 10, 9 and 8. Indexes 1 and 7 read Type '3' rows, 2 and 8 read Type
            ' '2' rows, and 3 and 9 read Type '1' rows, all from column 8. Indexes 4 and 10 drop
            ' the Type filter and read columns 4 and 8.
            If (ComboBox1.SelectedIndex = 0) Then
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"

                ' The counting command is separate from the drawing command. Its reader is fully
                ' consumed and closed before the drawing command runs on the same connection.
                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                ' Both bounds go in as yyyy-MM-dd text with the time of day dropped. Stored Date
                ' text in that exact form compares in calendar order. A stored value with a time
                ' part sorts after its bare day, so it fails Date<=@Date_To on that last day. If
                ' DateTimePicker1 is later than DateTimePicker2, nothing matches and the chart
                ' stays empty.
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                ' Counting is done by reading every matching row, so the count comes from exactly
                ' the same filter as the drawing pass. With no rows, pointCount stays 0.
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                ' The reader must be closed first: the connection is then closed and reopened for
                ' the drawing pass in the same branch.
                reader.Close()
                connection.Close()

                ' This query and its parameters must select exactly the rows the counting pass
                ' selected. pointCount is the point count, and a row index past it has no point
                ' to write into.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"
                ' This new command repeats the counting query, so its reader returns the same rows
                ' for the same picker values and active_Vehicle.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                ' With no matching rows the loop body never runs, and the chart stays as emptied
                ' above.
                reader = command.ExecuteReader
                ' rowNumber is 1-based for the legend, and rowNumber − 1 is the 0-based point
                ' index. For example, the third row read is written to point 2 and labelled "3: "
                ' followed by that row's column 3 value.
                rowNumber = 0
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        ' The value block is reopened for every row with one series and pointCount
                        ' points. The size passed is the same on every pass through the loop.
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' CDbl needs a numeric value in column 10. A NULL or non-numeric text
                        ' there makes it throw, which leaves charting with the connection disposed
                        ' by the Using block.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(10))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            ' Because this runs inside the loop, the axis title and gridlines are
                            ' set once per row and only when at least one row matched.
                            .Title.Text = "Average fuel cost"
                        End With

                        ' Each point's legend entry pairs its running number with column 3 of the
                        ' same row, so labels follow the order the reader returns rows in.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                ' Closing here leaves the connection closed before End Using disposes it, just as
                ' every other branch does.
                reader.Close()
                connection.Close()

            ElseIf (ComboBox1.SelectedIndex = 1) Then
                ' Same two-pass pattern as index 0, but filtered to Type '3' rows, with the
                ' plotted value taken from column 8.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='3' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='3' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing pass repeats the Type '3' filter and all three parameters of the
                ' counting pass, so rowNumber never passes pointCount.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                rowNumber = 0
                reader = command.ExecuteReader
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 is read through CDbl, so it must hold a number for every Type
                        ' '3' row in range.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average Other Expenses cost"
                        End With

                        ' The legend index and the value index are both rowNumber − 1, which keeps
                        ' each label on its own point.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 2) Then
                ' Same two-pass pattern, filtered to Type '2' rows, with the plotted value from
                ' column 8.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='2' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='2' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing command must keep Type '2' and the same date bounds as the counting
                ' command above.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                rowNumber = 0
                reader = command.ExecuteReader
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '2' row becomes one point, at index rowNumber − 1.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average repair and Maintenance cost"
                        End With

                        ' For example, with two matching rows the legend gets "1: " and "2: "
                        ' entries at indexes 0 and 1.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 3) Then
                ' Same two-pass pattern, filtered to Type '1' rows, with the plotted value from
                ' column 8.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='1' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='1' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing command repeats the Type '1' filter and parameters, so the rows it
                ' reads match the count.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                rowNumber = 0
                reader = command.ExecuteReader
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '1' row becomes one point. A NULL there makes CDbl
                        ' throw.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Average Trip cost"
                        End With

                        ' The legend label again uses column 3 with the 1-based row number.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 4) Then
                ' With no Type filter, every entry of the vehicle in the date range counts,
                ' whatever its Type. A range holding two Type '1' rows and one Type '4' row gives
                ' three points.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query must also leave out the Type filter; otherwise it would read
                ' fewer rows than pointCount.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                rowNumber = 0
                reader = command.ExecuteReader
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' This branch alone plots column 4. Because every Type is included, each
                        ' entry in range needs a numeric column 4.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(4))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Distance traveled"
                        End With

                        ' Legend labels number all entries in range together, across every Type.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 5) Then
                ' Selects the same Type '4' rows as index 0, but plots column 9 instead of column
                ' 10.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query repeats the Type '4' filter from the counting query above.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                ' In this branch the reader is opened before rowNumber is reset. The order has no
                ' effect, because rowNumber is first read inside the loop.
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 9 of each Type '4' row becomes one point.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(9))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total fuel consumed"
                        End With

                        ' Same legend scheme: the running number, then column 3 of the row.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 6) Then
                ' Selects the same Type '4' rows as indexes 0 and 5, this time plotting column 8.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query repeats the Type '4' filter and date bounds of the counting
                ' query.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read

                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '4' row becomes one point. Index 0 reads column 10
                        ' of these same rows.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Fuel expense"
                        End With

                        ' Legend entries follow the reader's row order, numbered from 1.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()

            ElseIf (ComboBox1.SelectedIndex = 7) Then
                ' Selects the same Type '3' rows as index 1 and plots the same column 8. Only the
                ' axis title set in the loop differs.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='3' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='3' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query repeats the Type '3' filter, keeping rowNumber − 1 below
                ' pointCount.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read


                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '3' row becomes one point, exactly as in index 1.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Other Expenses"
                        End With

                        ' Same legend scheme as the other branches.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 8) Then
                ' Selects the same Type '2' rows as index 2 and plots the same column 8. Only the
                ' axis title set in the loop differs.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='2' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='2' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query repeats the Type '2' filter and date bounds of the counting
                ' query.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read


                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '2' row becomes one point.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Repair and Maintenance expense"
                        End With

                        ' The legend index matches the value index written just above.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 9) Then
                ' Selects the same Type '1' rows as index 3 and plots the same column 8. Only the
                ' axis title set in the loop differs.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='1' AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='1' AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query repeats the Type '1' filter from the counting query.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read


                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 of each Type '1' row becomes one point.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total Trip expense"
                        End With

                        ' Same legend scheme: the running number, then column 3.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                connection.Close()
            ElseIf (ComboBox1.SelectedIndex = 10) Then
                ' Selects the same unfiltered rows as index 4, every Type included, but plots
                ' column 8 instead of column 4.
                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Date>=@Date_From AND Date<=@Date_To"

                Dim countCommand As New SQLiteCommand(db_sql, connection)
                countCommand.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                countCommand.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                countCommand.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                pointCount = 0
                reader = countCommand.ExecuteReader
                While reader.Read
                    pointCount = pointCount + 1
                End While

                reader.Close()
                connection.Close()

                db_sql = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Date>=@Date_From AND Date<=@Date_To"
                ' The drawing query must also omit the Type filter to match the counting pass.
                Dim command As New SQLiteCommand(db_sql, connection)
                command.Parameters.AddWithValue("@Vehicle_Name", active_Vehicle)
                command.Parameters.AddWithValue("@Date_From", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                command.Parameters.AddWithValue("@Date_To", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                connection.Open()
                reader = command.ExecuteReader
                rowNumber = 0
                While reader.Read


                    rowNumber = rowNumber + 1

                    With Chart1
                        .OpenData(COD.Values Or COD.Remove, 1, CType(pointCount, Integer))
                        ' Column 8 is read for entries of every Type, so each entry in range needs
                        ' a numeric value there.
                        .Value(0, CType(rowNumber - 1, Integer)) = CDbl(reader.Item(8))
                        .CloseData(COD.Values)

                        With .AxisX
                            .Gridlines = True
                            .Title.Text = "Total overall expense"
                        End With

                        ' Legend numbers run across all entries in range, whatever their Type.
                        .SerLeg(CType(rowNumber - 1, Integer)) = CType(rowNumber, String) & ": " & reader.Item(3)
                    End With

                End While

                reader.Close()
                ' This is the last branch. If SelectedIndex is outside 0 to 10, the chart keeps
                ' only the reset and the ComboBox1 title set before the branches.
                connection.Close()
            End If
        End Using

    End Sub


End Class
End Namespace
