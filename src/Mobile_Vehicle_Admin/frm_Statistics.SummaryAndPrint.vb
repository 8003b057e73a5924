' Builds a statistics summary for the active vehicle and prints either a snapshot of its chart or
' that summary list. On load the form fills the summary, shows the vehicle's record from
' tbl_Vehicles and sets the start picker to the vehicle's earliest entry date.
' fillStatisticsSummary runs one query per entry type over tbl_Entry between the two picker dates,
' opening and closing the same connection each time, then turns the totals into caption and value
' rows in PrintableListView1. The print button either copies the chart's screen area into
' Print_Image with BitBlt and prints PrintDocument1, or prints the list view, depending on
' selection.
Imports System.Data.SQLite
Imports PrintableListView
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Latest chart snapshot taken by the print button; each new snapshot disposes the previous one
    ''' before replacing it.
    ''' </summary>
    Dim Print_Image As Image

    ''' <summary>
    ''' Declares GDI's BitBlt, which copies a pixel block between two device contexts and returns
    ''' False on failure; SetLastError lets the error code be read afterwards through
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("GDI32.DLL", EntryPoint:="BitBlt", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
       Public Shared Function BitBlt(ByVal hdcDest As IntPtr, _
       ByVal nXDest As Integer, ByVal nYDest As Integer, _
       ByVal nWidth As Integer, ByVal nHeight As Integer, _
       ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, _
       ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' DateTimePicker1 and DateTimePicker2 bound the date range of every summary query, both ends
    ''' inclusive.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Chart1's on-screen rectangle is the region copied when the chart is printed.
    ''' </summary>
    Public WithEvents Chart1 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents PrintableListView1 As PrintableListView.PrintableListView
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Label5 to Label9 are filled on load from the vehicle's record: name, odometer, year, tank
    ''' and type.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' The summary is built first, with whatever dates the pickers hold at that moment; the start
    ''' picker is moved to the earliest entry date only at the end, so the list shown on load
    ''' reflects the pickers' initial dates.
    ''' </summary>
    Private Sub frm_Statistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0

        fillStatisticsSummary()

        Label2.Text = "Statistics for " + active_Vehicle
        Label5.Text = "Vehicle: " + active_Vehicle

        Dim cmd As SQLiteCommand
        ' The connection is opened for each query and closed again after its reader, so the second
        ' query below can reopen the same object.
        Dim CN As SQLiteConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim RD As SQLiteDataReader
        Dim SQLInfo As String
        SQLInfo = "SELECT * FROM tbl_Vehicles WHERE Name=@Vehicle"
        cmd = New SQLiteCommand(SQLInfo, CN)
        cmd.Parameters.AddWithValue("@Vehicle", active_Vehicle)
        CN.Open()
        RD = cmd.ExecuteReader
        ' The vehicle is matched by name; if several rows share the name the last one read sets
        ' the labels, and if none matches the labels keep their previous text.
        Do While RD.Read = True
            ' Column positions are fixed: 0 type, 2 year, 3 odometer, 4 tank; a change to the
            ' table's column order shifts what these labels show.
            Label9.Text = "Vehicle Type: " & (RD(0)).ToString
            Label7.Text = "Year: " & (RD(2)).ToString

            ' FormatNumber with 0 digits rounds and groups by the current culture, e.g. 123456.7
            ' shows as 123,457 under en-US; an exception here is not caught in this method.
            Label6.Text = "Current Odometer: " & FormatNumber((RD(3)).ToString, 0)
            Label8.Text = "Tank: " & (RD(4)).ToString

        Loop
        RD.Close()
        CN.Close()

        ' Date Min
        SQLInfo = "SELECT MIN(Date) FROM tbl_Entry WHERE Vehicle_Name=@Vehicle"
        cmd = New SQLiteCommand(SQLInfo, CN)
        cmd.Parameters.AddWithValue("@Vehicle", active_Vehicle)
        CN.Open()
        RD = cmd.ExecuteReader
        RD.Read()
        ' The earliest entry date of this vehicle becomes the start of the range; a vehicle
        ' without entries has none (MIN is NULL) and keeps the picker's date.
        If Not IsDBNull(RD(0)) Then DateTimePicker1.Value = RD(0)
        RD.Close()
        CN.Close()
    End Sub

    ''' <summary>
    ''' Computes per-type totals, averages, distance and rates for active_Vehicle between the two
    ''' picker dates and rebuilds PrintableListView1 from them. Every total starts at 0 and every
    ''' formatted text starts empty, so a type with no rows shows a zero total and a blank average.
    ''' </summary>
    Sub fillStatisticsSummary()
        Dim CN As SQLiteConnection = New SQLiteConnection("Data Source=" & filepath & ";Password=" & CNpwInformation)
        Dim SQLInfo As String

        Dim totalExpenseFuel As Decimal = 0
        Dim totalExpenseFuelCount As Decimal = 0
        Dim totalExpense As Decimal = 0
        Dim totalExpenseCount As Decimal = 0

        Dim totalFuelConsumed As Decimal = 0
        Dim totalFuelPrice As Decimal = 0
        Dim odometerMin As Decimal = 0
        Dim odometerMax As Decimal = 0
        Dim totalExpenseFuelConsumedCount As Decimal = 0

        Dim TravelDataReader As SQLiteDataReader
        Dim InfoCommand As SQLiteCommand
        ' The DumpBox text boxes are never added to the form; they only carry reader values as
        ' text on their way into the Decimal sums.
        Dim DumpBox As New TextBox
        Dim DumpBox2 As New TextBox
        Dim DumpBox3 As New TextBox
        Dim Dumpbox4, DumpBox5 As TextBox
        Try
            ' Counts the Type '4' entries in range, the rows summed as fuel in the next block;
            ' this block's Catch shows no message, unlike the blocks that follow.
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            ' Both bounds are formatted yyyy-MM-dd and compared with >= and <=, so when Date is
            ' stored in that same text form, string comparison follows date order and entries on
            ' the start and end days are included.
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            ' The list is cleared before each query and filled only once, after all queries, so
            ' calling this method again never stacks rows.
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                totalExpenseFuelConsumedCount = totalExpenseFuelConsumedCount + 1
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            If TravelDataReader IsNot Nothing Then TravelDataReader.Close()
            CN.Close()
        End Try

        Try
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='4' AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                ' The reader value goes through a TextBox's Text, so the addition relies on VB's
                ' string-to-Decimal conversion under the current culture. A value that does not
                ' convert ends the loop, and the Catch tells the user.
                DumpBox.Text = TravelDataReader(10)
                totalExpenseFuel = totalExpenseFuel + DumpBox.Text
                ' This count is the divisor for the average of column 10 shown as the average fuel
                ' cost.
                totalExpenseFuelCount = totalExpenseFuelCount + 1

                ' Column 9 accumulates the fuel quantity, later shown as total consumed and used
                ' for the consumption rate.
                DumpBox2.Text = TravelDataReader(9)
                totalFuelConsumed = totalFuelConsumed + DumpBox2.Text

                ' Column 8 accumulates each fuel entry's amount, shown as the total fuel expense;
                ' the same column is summed per type in the later blocks.
                DumpBox3.Text = TravelDataReader(8)
                totalFuelPrice = totalFuelPrice + DumpBox3.Text

            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' Type '3' entries are totalled from column 8 as other expenses, with a count as the
            ' divisor for their average.
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='3' AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                DumpBox.Text = TravelDataReader(8)
                totalExpense = totalExpense + DumpBox.Text
                totalExpenseCount = totalExpenseCount + 1
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Dim totalExpenseRepair As Decimal = 0
        Dim totalExpenseRepairCount As Decimal = 0
        Try
            ' Type '2' entries are totalled from column 8 as repair and maintenance, with a count
            ' for the average.
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='2' AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                DumpBox.Text = TravelDataReader(8)
                totalExpenseRepair += DumpBox.Text
                totalExpenseRepairCount = totalExpenseRepairCount + 1
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Dim totalExpenseTrip As Decimal = 0
        Dim totalExpenseTripCount As Decimal = 0
        Try
            ' Type '1' entries are totalled from column 8 as trip expenses, with a count for the
            ' average.
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Type='1' AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                DumpBox.Text = TravelDataReader(8)
                totalExpenseTrip = totalExpenseTrip + DumpBox.Text
                totalExpenseTripCount = totalExpenseTripCount + 1
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Dim totalExpenseAll As Decimal = 0


        Try
            ' No type filter here: column 8 of every entry in range sums into the overall expense,
            ' which also drives cost of ownership. With fuel 300, other 100, repair 250 and trip
            ' 100 as the only entries, the total is 750.
            SQLInfo = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                DumpBox.Text = TravelDataReader(8)
                totalExpenseAll = totalExpenseAll + DumpBox.Text
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Dumpbox4 = New TextBox
        DumpBox5 = New TextBox
        Try
            ' Reads every odometer value in range, of any entry type, to find the lowest one.
            SQLInfo = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            ' The minimum scan starts at 1000000. A reading at or above that is never taken, and
            ' if none is lower, odometerMin stays 0.
            Dumpbox4.Text = "0"
            DumpBox5.Text = "1000000"
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                ' A DBNull value becomes an empty string through ToString, which the next test
                ' skips.
                Dumpbox4.Text = TravelDataReader(0).ToString
                ' Odometer text is read as a decimal number; an empty reading is skipped.
                If Dumpbox4.Text <> "" AndAlso Convert.ToDecimal(Dumpbox4.Text) < Convert.ToDecimal(DumpBox5.Text) Then
                    DumpBox5.Text = TravelDataReader(0).ToString
                    DumpBox.Text = TravelDataReader(0).ToString
                    ' A running minimum: readings 52000, 51000, 53500 move DumpBox5 from 1000000
                    ' to 52000 and then 51000, so odometerMin ends at 51000.
                    odometerMin = DumpBox.Text

                End If
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' The same odometer query runs again, this time scanned for the largest reading.
            SQLInfo = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle AND Date>=@DateFrom AND Date<=@DateTo"
            InfoCommand = New SQLiteCommand(SQLInfo, CN)
            InfoCommand.Parameters.AddWithValue("@Vehicle", active_Vehicle)
            InfoCommand.Parameters.AddWithValue("@DateFrom", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            InfoCommand.Parameters.AddWithValue("@DateTo", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            CN.Open()
            TravelDataReader = InfoCommand.ExecuteReader
            ' The maximum scan starts at 0, so odometerMax stays 0 when no reading is
            ' positive.
            Dumpbox4.Text = "0"
            DumpBox5.Text = "0"
            PrintableListView1.Items.Clear()
            Do While TravelDataReader.Read()
                Dumpbox4.Text = TravelDataReader(0).ToString
                If Dumpbox4.Text <> "" AndAlso Convert.ToDecimal(Dumpbox4.Text) > Convert.ToDecimal(DumpBox5.Text) Then
                    DumpBox5.Text = TravelDataReader(0).ToString
                    DumpBox.Text = TravelDataReader(0).ToString
                    ' With 52000, 51000, 53500 the running maximum goes 52000 then 53500, so
                    ' odometerMax ends at 53500.
                    odometerMax = DumpBox.Text
                End If
            Loop
            TravelDataReader.Close()
            CN.Close()
        Catch ex As Exception
            TravelDataReader.Close()
            CN.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Each text stays empty unless its calculation succeeds; every calculation sits in its own
        ' Try with an empty Catch, so one failure blanks only its own row.
        Dim averageFuelPriceText As String = ""
        Dim totalExpenseText As String = ""
        Dim distanceText As String = ""
        Dim fuelConsumedText As String = ""
        Dim consumptionRateText As String = ""
        Dim costOfOwnershipText As String = ""
        Dim totalFuelPriceText As String = ""
        Dim averageOtherText As String = ""
        Dim averageRepairText As String = ""
        Dim averageTripText As String = ""
        Dim totalOtherText As String = ""
        Dim totalRepairText As String = ""
        Dim totalTripText As String = ""

        Try
            ' Decimal division by a zero count throws DivideByZeroException, so a type with no
            ' entries in range shows a blank average; {0:C} formats with the current culture's
            ' currency.
            averageOtherText = (String.Format("{0:C}", totalExpense / totalExpenseCount))
        Catch got As Exception
        End Try

        Try
            totalOtherText = (String.Format("{0:C}", totalExpense))
        Catch got As Exception
        End Try

        Try
            averageRepairText = (String.Format("{0:C}", totalExpenseRepair / totalExpenseRepairCount))
        Catch got As Exception
        End Try

        Try
            totalRepairText = (String.Format("{0:C}", totalExpenseRepair))
        Catch got As Exception
        End Try

        Try
            averageTripText = (String.Format("{0:C}", totalExpenseTrip / totalExpenseTripCount))
        Catch got As Exception
        End Try

        Try
            totalTripText = (String.Format("{0:C}", totalExpenseTrip))
        Catch got As Exception
        End Try

        ' avg per vol
        Try
            ' Average of column 10 over the fuel rows, e.g. 1.50 and 1.70 average to 1.60,
            ' followed by the Volume unit text.
            averageFuelPriceText = (String.Format("{0:C}", totalExpenseFuel / totalExpenseFuelCount) + " per " + [Volume])
        Catch got As Exception
        End Try

        Try
            totalExpenseText = (String.Format("{0:C}", totalExpenseAll))
        Catch got As Exception
        End Try

        Try
            ' Distance is the spread between the smallest and largest odometer readings in range:
            ' 51000 and 53500 give 2,500. Math.Abs keeps the result positive.
            distanceText = FormatNumber((Math.Abs((odometerMin - odometerMax))), 0) + " " + Distance
        Catch got As Exception
        End Try

        Try
            fuelConsumedText = FormatNumber((totalFuelConsumed), 2) + " " + [Volume]
        Catch got As Exception
        End Try

        Try
            ' Quantity per 100 distance units: 200 consumed over 2500 gives 200*100/2500 = 8.00. A
            ' zero distance, as with one reading or none, throws and leaves the text blank.
            consumptionRateText = FormatNumber(((totalFuelConsumed * 100) / Math.Abs((odometerMin - odometerMax))), 2) + " " + [Volume] + " per 100 " + Distance
        Catch got As Exception
        End Try

        Try
            ' Overall expense per 100 distance units: 750 over 2500 gives 30.00 in currency; a
            ' zero distance leaves it blank as above.
            costOfOwnershipText = (String.Format("{0:C}", ((totalExpenseAll * 100) / Math.Abs((odometerMin - odometerMax)))) + " per 100 " + Distance)
        Catch got As Exception
        End Try

        Try
            totalFuelPriceText = (String.Format("{0:C}", totalFuelPrice))
        Catch got As Exception
        End Try

        ' Rows alternate: a bold caption item with image index -1 and a transparent back colour,
        ' then a value item with image index 0 holding the formatted text. The AddRange below
        ' fixes this pairing and order.
        Dim totalExpenseFuelRow1 As New ListViewItem(New String() {"Average ""Fuel"" cost:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseOtherRow1 As New ListViewItem(New String() {"Average ""Other Expenses"" cost:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))


        Dim totalExpenseFuelRow1_R_and_M As New ListViewItem(New String() {"Average ""repair and Maintenance"" cost:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseFuelRow1_Trip As New ListViewItem(New String() {"Average ""Trip"" cost:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))


        Dim distanceRow As New ListViewItem(New String() {"Distance traveled:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim fuelConsumedRow As New ListViewItem(New String() {"Total ""Fuel"" consumed:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalPurchasePriceRow As New ListViewItem(New String() {"Total ""Fuel"" expense:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseOtherExpenseRow As New ListViewItem(New String() {"Total ""Other Expenses"":"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseOtherRow_R_and_M As New ListViewItem(New String() {"Total ""Repair and Maintenance"" expense:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseOtherRow_Trip As New ListViewItem(New String() {"Total ""Trip"" expense:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseRateRow As New ListViewItem(New String() {"Total overall expense:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim fuelConsumedRateRow1 As New ListViewItem(New String() {"Fuel consumption rate:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim costofOwnershipRow1 As New ListViewItem(New String() {"Cost of ownership:"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Transparent, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))

        Dim totalExpenseFuelRow11 As New ListViewItem(averageFuelPriceText, 0)
        Dim totalExpenseOtherRow11 As New ListViewItem(averageOtherText, 0)
        Dim totalExpenseFuelRow12 As New ListViewItem(averageRepairText, 0)
        Dim totalExpenseTripRow As New ListViewItem(averageTripText, 0)
        Dim distanceRow1 As New ListViewItem(distanceText, 0)
        Dim fuelConsumedRow11 As New ListViewItem(fuelConsumedText, 0)
        Dim totalPurchasePriceRow1 As New ListViewItem(totalFuelPriceText, 0)
        Dim totalExpenseOtherExpenseRow1 As New ListViewItem(totalOtherText, 0)
        ' This item holds the repair total and the next one holds the trip total; AddRange places
        ' each under its matching caption.
        Dim totalExpenseTripRow11 As New ListViewItem(totalRepairText, 0)
        Dim totalExpenseOtherRow12 As New ListViewItem(totalTripText, 0)
        Dim totalExpenseRateRow1 As New ListViewItem(totalExpenseText, 0)
        Dim fuelConsumedRateRow1_2 As New ListViewItem(consumptionRateText, 0)
        Dim costofOwnershipRow1_2 As New ListViewItem(costOfOwnershipText, 0)

        ' Thirteen caption and value pairs in this fixed order make up the whole list, so adding a
        ' statistic means inserting both of its items here in position.
        PrintableListView1.Items.AddRange(New ListViewItem() {totalExpenseFuelRow1, totalExpenseFuelRow11, _
                                                              totalExpenseOtherRow1, totalExpenseOtherRow11, _
                                                              totalExpenseFuelRow1_R_and_M, totalExpenseFuelRow12, _
                               totalExpenseFuelRow1_Trip, totalExpenseTripRow, _
                                            distanceRow, _
                                             distanceRow1, fuelConsumedRow, fuelConsumedRow11, totalPurchasePriceRow, totalPurchasePriceRow1, totalExpenseOtherExpenseRow, totalExpenseOtherExpenseRow1, totalExpenseOtherRow_R_and_M, totalExpenseTripRow11, totalExpenseOtherRow_Trip, totalExpenseOtherRow12, totalExpenseRateRow, totalExpenseRateRow1, fuelConsumedRateRow1, fuelConsumedRateRow1_2, costofOwnershipRow1, costofOwnershipRow1_2})
        PrintableListView1.Refresh()

    End Sub

    ''' <summary>
    ''' Shows frm_ManagedNG modally first, then frm_SelectPrint; only an OK from the latter leads to
    ''' printing, and selection picks the chart snapshot for "1" or the list view otherwise.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim selectPrint As New frm_SelectPrint
        Dim MyDialog As DialogResult = New DialogResult()
        Dim MyDialog3 As frm_ManagedNG = New frm_ManagedNG
        MyDialog3.ShowDialog()
        MyDialog3.Dispose()
        selectPrint.Text = "Print"
        MyDialog = selectPrint.ShowDialog()
        selectPrint.Dispose()
        If MyDialog = DialogResult.OK Then

            If selection = "1" Then
                ' Pending paint messages are processed and the form redrawn so that the chart is
                ' fully on screen, because the BitBlt below copies the pixels currently shown
                ' rather than asking the chart to draw itself.
                Application.DoEvents()
                Me.Refresh()
                Application.DoEvents()


                Dim g As Graphics = Me.CreateGraphics
                ' The bitmap is form-sized and created from the form's graphics, but only the
                ' chart-sized block at its top-left corner gets filled.
                Dim b As New Bitmap(Me.Width, Me.Height, g)
                Dim bg As Graphics = Graphics.FromImage(b)
                Dim i As IntPtr = g.GetHdc()
                Dim bgHDC As IntPtr = bg.GetHdc()

                ' Copies the chart's rectangle from the form's client device context, starting at
                ' Chart1.Location, to 0,0 in the bitmap; the last argument selects the raster
                ' operation.
                BitBlt(bgHDC, 0, 0, Chart1.Size.Width, Chart1.Size.Height, i, _
                Chart1.Location.X, Chart1.Location.Y, 13369376)
                ' Both HDCs are released before the Graphics objects are used again or disposed,
                ' since a Graphics with an outstanding HDC cannot draw.
                g.ReleaseHdc(i)
                bg.ReleaseHdc(bgHDC)
                ' The clone is taken once the HDC is released, as only then are the copied pixels
                ' in b, and before b is disposed, so Print_Image stays usable after this block.
                ' The previous snapshot is disposed first.
                If Print_Image IsNot Nothing Then Print_Image.Dispose()
                Print_Image = b.Clone()
                g.Dispose()
                bg.Dispose()
                b.Dispose()

                ' Assigning PrintDocument1 lets the dialog write the chosen printer into its
                ' PrinterSettings before Print is called.
                Dim PrintDialog As New PrintDialog
                PrintDialog.Document = PrintDocument1
                Dim ManagedNG2 As DialogResult = PrintDialog.ShowDialog
                PrintDialog.Dispose()
                If ManagedNG2 = DialogResult.OK Then

                    PrintDocument1.Print()

                End If
            Else
                ' Any other choice prints the summary list through the PrintableListView control's
                ' own Print method.
                PrintableListView1.Print()
            End If

        End If
    End Sub

End Class
End Namespace
