' Loads fuel and cost statistics for the active vehicle when the form opens and writes them into
' seven labels. statistics runs five queries on tbl_Entry through one connection, opening and
' closing it around each one. The results build up in the form-level Decimal fields, which are
' then formatted with Config's volume and distance units. The fields start at zero and are only
' ever added to, so each form instance should run statistics once. Any exception closes the reader
' and connection and shows its message, and the labels are not filled.
Imports System
Imports System.Windows.Forms
Imports System.Data.Common
Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin_PPC
Public Class frm_QuickStatistics

    ''' <summary>
    ''' Running accumulators for statistics. From Type '4' rows, AverageCost sums column 10,
    ''' totalFuel sums column 9 and total2 sums column 8. Total1 sums column 8 across every row for
    ''' the vehicle.
    ''' </summary>
    Dim AverageCost As Decimal = 0
    Dim Average1 As Decimal = 0
    Dim Total1 As Decimal = 0
    Dim lowestOdometer As Decimal = 0
    Dim highestOdometer As Decimal = 0
    Dim totalFuel As Decimal = 0
    Dim total2 As Decimal = 0
    Dim numberFillups As Decimal = 0
    'TextBoxes to be used throughout this app
    Dim tb1 As New TextBox
    Dim tb2 As New TextBox
    Dim tb3 As New TextBox
    'End TextBoxes

    Private Sub frm_QuickStatistics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Statistics run once per load, because the accumulators are not cleared.
        statistics()
    End Sub

    Sub statistics()
        Dim cmd As SQLiteCommand
        ' One connection object serves every query and is reopened for each reader.
        Dim dbConnection1 As New SQLiteConnection("Data Source=" + Config.filepath + ";Password=" + Config.CNpwInformation)
        Dim reader As SQLiteDataReader = Nothing
        Try
            Dim stm As String

            stm = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4'"
            cmd = New SQLiteCommand(stm, dbConnection1)
            cmd.Parameters.AddWithValue("@Vehicle_Name", Config.active_Vehicle)
            dbConnection1.Open()
            reader = cmd.ExecuteReader()
            ' Only counts rows; no column is read.
            While reader.Read
                numberFillups += 1
            End While
            reader.Close()
            dbConnection1.Close()

            stm = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name AND Type='4'"
            cmd = New SQLiteCommand(stm, dbConnection1)
            cmd.Parameters.AddWithValue("@Vehicle_Name", Config.active_Vehicle)
            dbConnection1.Open()
            reader = cmd.ExecuteReader()
            While reader.Read
                ' Indexes 8, 9 and 10 are positions in SELECT *, so they depend on tbl_Entry's
                ' column order.
                tb1.Text = CType(reader(10), String)
                ' Example: two fill-ups with column 10 values 1.40 and 1.60 give AverageCost 3.00
                ' and Average1 2, so the label later shows 1.50 per volume unit.
                AverageCost = AverageCost + CType(tb1.Text, Double)
                Average1 = Average1 + 1
                tb2.Text = CType(reader(9), String)
                totalFuel = totalFuel + CType(tb2.Text, Double)
                tb3.Text = CType(reader(8), String)
                total2 = total2 + CType(tb3.Text, Double)
            End While
            reader.Close()
            dbConnection1.Close()

            ' This query has no Type filter, so Total1 includes column 8 of every entry type,
            ' while total2 covers only Type '4'.
            stm = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name"
            cmd = New SQLiteCommand(stm, dbConnection1)
            cmd.Parameters.AddWithValue("@Vehicle_Name", Config.active_Vehicle)
            dbConnection1.Open()
            reader = cmd.ExecuteReader()
            While reader.Read
                tb1.Text = CType(reader(8), String)
                Total1 = Total1 + CType(tb1.Text, Double)
            End While
            reader.Close()
            dbConnection1.Close()

            ' These TextBoxes only hold the current and best odometer text for comparison.
            Dim current_odometer As New TextBox
            Dim extreme_odometer As New TextBox
            stm = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name"
            cmd = New SQLiteCommand(stm, dbConnection1)
            cmd.Parameters.AddWithValue("@Vehicle_Name", Config.active_Vehicle)
            dbConnection1.Open()
            reader = cmd.ExecuteReader()
            current_odometer.Text = "0"
            ' Only readings below 1000000 can become the lowest reading in lowestOdometer. Empty or
            ' non-integer Odometer text makes Convert.ToInt32 throw.
            extreme_odometer.Text = "1000000"
            While reader.Read
                current_odometer.Text = reader(0).ToString
                If Convert.ToInt32(current_odometer.Text) < Convert.ToInt32(extreme_odometer.Text) Then
                    extreme_odometer.Text = reader(0).ToString
                    tb1.Text = reader(0).ToString
                    lowestOdometer = CType(tb1.Text, Decimal)
                End If
            End While
            reader.Close()
            dbConnection1.Close()
            stm = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@Vehicle_Name"
            cmd = New SQLiteCommand(stm, dbConnection1)
            cmd.Parameters.AddWithValue("@Vehicle_Name", Config.active_Vehicle)
            dbConnection1.Open()
            reader = cmd.ExecuteReader()
            ' Starting at "0" means only positive readings can set highestOdometer; without any,
            ' it stays 0.
            current_odometer.Text = "0"
            extreme_odometer.Text = "0"
            While reader.Read
                current_odometer.Text = reader(0).ToString
                If Convert.ToInt32(current_odometer.Text) > Convert.ToInt32(extreme_odometer.Text) Then
                    extreme_odometer.Text = reader(0).ToString
                    tb1.Text = reader(0).ToString
                    highestOdometer = CType(tb1.Text, Decimal)
                End If
            End While
            reader.Close()
            dbConnection1.Close()

            ' Average1 counts Type '4' rows. With none, the average price stays "N/A". {0:C} uses
            ' the current culture's currency format.
            Dim TotalCost1 As String = If(Average1 = 0, "N/A", String.Format("{0:C}", AverageCost / Average1) + " per " + Config.Volume)

            Dim Total_Cost As String = String.Format("{0:C}", Total1)
            ' Example: readings 1200, 1500 and 1800 give lowestOdometer 1200 and highestOdometer 1800, so the
            ' distance is 600.
            Dim kilometers As String = FormatNumber(Math.Abs(lowestOdometer - highestOdometer), 0) + " " + Config.Distance
            ' The total fuel comes from Type '4' rows only and is shown with two decimals.
            Dim LitersGallons As String = FormatNumber(totalFuel, 2) + " " + Config.Volume
            ' This divides by the odometer span; a span of zero leaves both per-100 figures "N/A".
            ' Example: 45 fuel over readings 1200 to 1800 gives 45*100/600 = 7.50 per 100.
            Dim CostTotalKm As String = If(lowestOdometer = highestOdometer, "N/A", FormatNumber(((totalFuel * 100) / (Math.Abs(lowestOdometer - highestOdometer))), 2) + " " + Config.Volume + " per 100 " + Config.Distance)
            ' Example: Total1 of 90 over readings 1200 to 1800 gives 90*100/600 = 15, shown as
            ' currency per 100 distance units.
            Dim CostPerKm As String = If(lowestOdometer = highestOdometer, "N/A", String.Format("{0:C}", ((Total1 * 100) / (Math.Abs(lowestOdometer - highestOdometer)))) + " per 100 " + Config.Distance)
            Dim TotalCost2 As String = String.Format("{0:C}", total2)


            ' Each value label sits at an even number, paired with its caption label.
            Label2.Text = TotalCost1
            Label4.Text = kilometers
            Label6.Text = LitersGallons
            Label8.Text = TotalCost2
            Label10.Text = Total_Cost
            Label12.Text = CostTotalKm
            Label14.Text = CostPerKm


        Catch ex As Exception
            ' The reader is Nothing if the failure came before the first ExecuteReader.
            If reader IsNot Nothing Then reader.Close()
            dbConnection1.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The menu item only closes the form.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
    Me.Close()
    End Sub


End Class
End Namespace
