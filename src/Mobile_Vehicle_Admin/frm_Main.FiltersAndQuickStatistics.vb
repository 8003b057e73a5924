' Fills the main form's tool panel and filter menus for the active vehicle, reading the SQLite
' database at Config.filepath with the password in Config.CNpwInformation. The entry-type and
' date-range menu handlers each keep one check mark in their group and then call opendatabase to
' reload. statistics makes several passes over tbl_Entry to total amounts, volumes and the
' odometer range, plots one column on Chart1 and rebuilds ListView2. Other handlers show the
' vehicle picture, toggle the tool panel, switch to another database file recorded in config.mvc,
' and show an entry's notes as a tooltip when ListView1's selection changes. Each query opens the
' connection, reads, and closes it before the same connection object is used for the next query.
Imports System.Data.SQLite
Imports QSS.Components.Windows.Forms
Imports System.ComponentModel
Namespace Mobile_Vehicle_Admin
    Partial Public Class frm_Main
        Inherits System.Windows.Forms.Form

#Region "Expenses"
#Region "Picture"
        ''' <summary>
        ''' Shows the active vehicle's picture in a modal frm_VehiclePicture titled with the vehicle
        ''' name. The Picture column is read as a file path and loaded from disk, so a path to a
        ''' missing file makes Image.FromFile throw and the Catch shows its message instead of the
        ''' dialog. With no matching row the loop body never runs and the dialog opens with an empty
        ''' picture box; with several matching rows the last row's image is kept.
        ''' </summary>
        Private Sub VehiclePictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VehiclePictureToolStripMenuItem.Click
            Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim SQLcommand As SQLiteCommand
            Dim SQLreader As SQLiteDataReader = Nothing
            Dim SQLquery As String
            Dim frmPicture = New frm_VehiclePicture
            Try
                frmPicture.Text = Config.active_Vehicle
                SQLquery = "SELECT Picture FROM tbl_Vehicles WHERE Name=@name"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@name", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                While SQLreader.Read()
                    frmPicture.PictureBox1.Image = System.Drawing.Image.FromFile(SQLreader(0).ToString)
                End While
                SQLreader.Close()
                SQLconnection.Close()
                ' ShowDialog runs only after the reader and connection are closed, so the database
                ' is not held open while the user looks at the picture.
                frmPicture.ShowDialog()
            Catch ex As Exception
                MessageBox.Show("Error opening image! Be sure that the image still exists", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If SQLreader IsNot Nothing Then SQLreader.Close()
                SQLconnection.Close()
            End Try
        End Sub
#End Region

#Region "MenuItems"
        ''' <summary>
        ''' The five entry-type items act as a radio group: each handler clears the other four,
        ''' checks itself and then reloads through opendatabase.
        ''' </summary>
        Private Sub AllEntriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllEntriesToolStripMenuItem.Click
            FuelEntriesToolStripMenuItem.Checked = False
            RepairsAndMaintenanceToolStripMenuItem.Checked = False
            TripsToolStripMenuItem.Checked = False
            OtherExpensesToolStripMenuItem.Checked = False
            AllEntriesToolStripMenuItem.Checked = True
            opendatabase()
        End Sub

        Private Sub FuelEntriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelEntriesToolStripMenuItem.Click
            FuelEntriesToolStripMenuItem.Checked = True
            RepairsAndMaintenanceToolStripMenuItem.Checked = False
            TripsToolStripMenuItem.Checked = False
            OtherExpensesToolStripMenuItem.Checked = False
            AllEntriesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub RepairsAndMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairsAndMaintenanceToolStripMenuItem.Click
            FuelEntriesToolStripMenuItem.Checked = False
            RepairsAndMaintenanceToolStripMenuItem.Checked = True
            TripsToolStripMenuItem.Checked = False
            OtherExpensesToolStripMenuItem.Checked = False
            AllEntriesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub TripsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TripsToolStripMenuItem.Click
            FuelEntriesToolStripMenuItem.Checked = False
            RepairsAndMaintenanceToolStripMenuItem.Checked = False
            TripsToolStripMenuItem.Checked = True
            OtherExpensesToolStripMenuItem.Checked = False
            AllEntriesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub OtherExpensesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherExpensesToolStripMenuItem.Click
            FuelEntriesToolStripMenuItem.Checked = False
            RepairsAndMaintenanceToolStripMenuItem.Checked = False
            TripsToolStripMenuItem.Checked = False
            OtherExpensesToolStripMenuItem.Checked = True
            AllEntriesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub
#End Region

#Region "Statistics"
        ''' <summary>
        ''' Builds the Quick Statistics list for Config.active_Vehicle from six queries run one
        ''' after another on one connection. Any exception from a conversion, a parse or a division
        ''' by zero goes to the Catch, which only closes the reader and connection, so ListView2
        ''' stays cleared with no rows.
        ''' </summary>
        Sub statistics()
            Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
            Dim SQLcommand As SQLiteCommand
            Dim SQLreader As SQLiteDataReader = Nothing
            Dim SQLquery As String
            Dim txt_Ltwo As New TextBox
            Dim txt_Lthree As New TextBox
            Dim txt_Lfour As New TextBox
            ' The sums are Decimal so currency amounts keep their decimal digits; fuelRowsRead and
            ' fuelRowCount are counters held as Decimal and converted to Integer for the chart.
            Dim fuelPriceSum As Decimal = 0
            Dim fuelRowsRead As Decimal = 0
            Dim expenseSum As Decimal = 0
            Dim fuelConsumedSum As Decimal = 0
            Dim fuelExpenseSum As Decimal = 0
            Dim fuelExpenseText As String
            Dim odometerMin As Decimal = 0
            Dim odometerMax As Decimal = 0
            Dim fuelRowCount As Decimal = 0
            Dim averageFuelPriceText As String
            Dim fuelConsumedText As String
            Dim totalExpenseText As String
            Dim consumptionRateText As String
            Dim ListViewItem1 As ListViewItem
            Dim ListViewItem2 As ListViewItem
            Dim ListViewItem3 As ListViewItem
            Dim ListViewItem4 As ListViewItem
            Dim ListViewItem5 As ListViewItem
            Dim ListViewItem6 As ListViewItem
            Dim ListViewItem7 As ListViewItem
            Dim ListViewItem8 As ListViewItem
            Dim ListViewItem9 As ListViewItem
            Dim ListViewItem10 As ListViewItem
            Dim ListViewItem11 As ListViewItem
            Dim ListViewItem12 As ListViewItem
            Dim txt_F As TextBox
            Dim txt_S As TextBox
            Dim costOfOwnershipText As String
            Dim distanceText As String
            Try
                ' The first pass only counts Type '4' rows, so that the second pass can open the
                ' chart with the right number of points before any value is written.
                SQLquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Type='4'"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                ' ListView2 is cleared during the first pass, so a failure at any later step
                ' leaves it empty rather than showing the previous vehicle's figures.
                ListView2.Items.Clear()
                While SQLreader.Read()
                    fuelRowCount = fuelRowCount + 1
                End While
                SQLreader.Close()
                SQLconnection.Close()

                SQLquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Type='4'"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                ListView2.Items.Clear()
                While SQLreader.Read()
                    ' Each value passes through a TextBox's Text and is then added to a Decimal,
                    ' relying on VB's implicit String-to-Decimal conversion in the current
                    ' culture; a value that does not parse throws into the Catch. Column 10 feeds
                    ' the average and the chart, column 9 the volume total and column 8 the Type
                    ' '4' expense total.
                    txt_Ltwo.Text = SQLreader(10)
                    fuelPriceSum = fuelPriceSum + txt_Ltwo.Text
                    fuelRowsRead = fuelRowsRead + 1
                    txt_Lthree.Text = SQLreader(9)
                    fuelConsumedSum = fuelConsumedSum + txt_Lthree.Text
                    txt_Lfour.Text = SQLreader(8)
                    fuelExpenseSum = fuelExpenseSum + txt_Lfour.Text
                    With Me.Chart1
                        .Gallery = SoftwareFX.ChartFX.Lite.Gallery.Lines
                        ' The chart is reopened on every row with one series of fuelRowCount
                        ' points, the count from the first pass. That count has to match the rows
                        ' read here, or the point index below falls outside the series.
                        .OpenData(SoftwareFX.ChartFX.Lite.COD.Values Or SoftwareFX.ChartFX.Lite.COD.Remove, 1, CType(fuelRowCount, Integer))
                        ' fuelRowsRead has already been incremented for this row, so subtracting 1
                        ' gives a zero-based point index: the third fill-up goes to point 2.
                        .Value(0, CType(fuelRowsRead - 1, Integer)) = SQLreader(10)
                        .CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
                        With .AxisX
                            .Gridlines = True
                        End With
                    End With
                End While
                SQLreader.Close()
                SQLconnection.Close()
                ' The third pass sums column 8 over every entry of the vehicle, whatever its Type,
                ' for the overall expense total.
                SQLquery = "SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                ListView2.Items.Clear()
                While SQLreader.Read()
                    txt_Ltwo.Text = SQLreader(8)
                    expenseSum = expenseSum + txt_Ltwo.Text
                End While
                SQLreader.Close()
                SQLconnection.Close()
                txt_F = New TextBox
                txt_S = New TextBox
                'set the value of the first number as an integer so the math can process correctly
                SQLquery = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                ' The minimum search starts at "1000000", so a reading becomes the minimum only if
                ' it is below that; if none is, odometerMin keeps 0. Every reading goes through
                ' Convert.ToInt32, so an empty, null or fractional Odometer value throws into the
                ' Catch.
                txt_F.Text = "0"
                txt_S.Text = "1000000"
                ListView2.Items.Clear()
                While SQLreader.Read()
                    txt_F.Text = SQLreader(0).ToString
                    If Convert.ToInt32(txt_F.Text) < Convert.ToInt32(txt_S.Text) Then
                        txt_S.Text = SQLreader(0).ToString
                        txt_Ltwo.Text = SQLreader(0).ToString
                        odometerMin = txt_Ltwo.Text
                    End If
                End While
                SQLreader.Close()
                SQLconnection.Close()

                'set the value of the second number as an integer so the math can process correctly
                SQLquery = "SELECT Odometer FROM tbl_Entry WHERE Vehicle_Name=@vehicle"
                SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                SQLcommand.Parameters.AddWithValue("@vehicle", Config.active_Vehicle)
                SQLconnection.Open()
                SQLreader = SQLcommand.ExecuteReader()
                txt_F.Text = "0"
                ' The maximum search starts from 0. If every reading is 0, odometerMax stays 0.
                txt_S.Text = "0"
                ListView2.Items.Clear()
                While SQLreader.Read()
                    txt_F.Text = SQLreader(0).ToString
                    ' With readings 12000, 15000 and 13500 the running maximum moves from 0 to
                    ' 12000, then to 15000, and 13500 is skipped, leaving odometerMax at 15000.
                    If Convert.ToInt32(txt_F.Text) > Convert.ToInt32(txt_S.Text) Then
                        txt_S.Text = SQLreader(0).ToString
                        txt_Ltwo.Text = SQLreader(0).ToString
                        odometerMax = txt_Ltwo.Text
                    End If
                End While
                SQLreader.Close()
                SQLconnection.Close()

                ' This is the average of column 10 per fuel entry, for example (1.40 + 1.50 +
                ' 1.60) / 3 = 1.50 per unit of volume. With no fuel entries fuelRowsRead is 0, and
                ' the Decimal division throws into the Catch.
                averageFuelPriceText = String.Format("{0:C}", fuelPriceSum / fuelRowsRead) & " per " & Config.Volume
                ' The {0:C} formats use the current culture's currency symbol, while the volume
                ' and distance unit words come from Config.
                totalExpenseText = String.Format("{0:C}", expenseSum)
                ' Math.Abs of minimum minus maximum gives the distance: with 12000 and 15000 it is
                ' 3000, shown with no decimals and the Config.Distance unit.
                distanceText = FormatNumber(Math.Abs(odometerMin - odometerMax), 0) & " " & Config.Distance
                fuelConsumedText = FormatNumber(fuelConsumedSum, 2) & " " & Config.Volume
                ' Both per-100 rates divide by that distance: 240 units consumed over 3000 gives
                ' 240 * 100 / 3000 = 8.00, and expenses of 600 give 600 * 100 / 3000 = 20 per 100.
                ' When all readings are equal the distance is 0 and the Decimal division throws
                ' into the Catch.
                consumptionRateText = FormatNumber(fuelConsumedSum * 100 / Math.Abs(odometerMin - odometerMax), 2) & " " & Config.Volume & " per 100 " & Config.Distance
                costOfOwnershipText = String.Format("{0:C}", expenseSum * 100 / Math.Abs(odometerMin - odometerMax)) & " per 100 " & Config.Distance
                ' The rows built below come in pairs: a bold underlined label row, then a value
                ' row whose columns match the labels above them in the same order.
                fuelExpenseText = String.Format("{0:C}", fuelExpenseSum)
                'qs, empty, e, distance, consumed, cofo, expense

                'Quick Statistics
                ListViewItem1 = New ListViewItem(New String() {"Quick Statistics ", " "}, -1, Color.Empty, Color.LightGray, New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte)))
                'Empty
                ListViewItem2 = New ListViewItem(" ")
                'avgfc, tue
                ListViewItem3 = New ListViewItem(New String() {"Average fuel cost:", "Total overall expense:"}, -1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, CType((FontStyle.Bold Or FontStyle.Underline), FontStyle), GraphicsUnit.Point, CType(0, Byte)))
                'avgfc, tue values
                ListViewItem4 = New ListViewItem(New String() {averageFuelPriceText, totalExpenseText}, -1)
                'e, cofo
                ListViewItem5 = New ListViewItem(New String() {"Distance traveled:", "Fuel consumption rate:"}, -1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, CType((FontStyle.Bold Or FontStyle.Underline), FontStyle), GraphicsUnit.Point, CType(0, Byte)))
                'e, cofo values
                ListViewItem6 = New ListViewItem(New String() {distanceText, consumptionRateText}, -1)
                'tfc, tfe
                ListViewItem7 = New ListViewItem(New String() {"Total fuel consumed:", "Cost of ownership:"}, -1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, CType((FontStyle.Bold Or FontStyle.Underline), FontStyle), GraphicsUnit.Point, CType(0, Byte)))
                'tfc, tfe values
                ListViewItem8 = New ListViewItem(New String() {fuelConsumedText, costOfOwnershipText}, -1)
                'tfee
                ListViewItem9 = New ListViewItem(New String() {"Total fuel expense:"}, -1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, CType((FontStyle.Bold Or FontStyle.Underline), FontStyle), GraphicsUnit.Point, CType(0, Byte)))
                'tfee value
                ListViewItem10 = New ListViewItem(fuelExpenseText)
                ' The hint row is built from sub-items rather than plain strings so each part can
                ' carry its own blue colour and bold font; the first sub-item becomes the item's
                ' text.
                Dim listViewItems As System.Windows.Forms.ListViewItem.ListViewSubItem() = _
            New System.Windows.Forms.ListViewItem.ListViewSubItem() _
                    {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "      Click ""Extras"" ->", System.Drawing.Color.Blue, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), _
                     New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, """Statistics..."" for details", System.Drawing.Color.Blue, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))}
                ListViewItem11 = New System.Windows.Forms.ListViewItem(listViewItems, -1)
                'name, num
                ListViewItem12 = New ListViewItem(New String() {"Trial Version", "Trial Version"}, -1, Color.Empty, Color.Empty, New Font("Microsoft Sans Serif", 8.25!, CType((FontStyle.Bold Or FontStyle.Underline), FontStyle), GraphicsUnit.Point, CType(0, Byte)))

                'add them to the listview
                ListView2.Items.AddRange(New ListViewItem() { _
                ListViewItem1, _
                ListViewItem2, _
                ListViewItem3, _
                ListViewItem4, _
                ListViewItem5, _
                ListViewItem6, _
                ListViewItem7, _
                ListViewItem8, _
                ListViewItem9, _
                ListViewItem10, _
                ListViewItem11, _
                ListViewItem12})
                ' All rows are added in one AddRange call after every figure has been computed, so
                ' the list is filled only when no step has thrown.
                ListView2.Refresh()
            Catch ex As Exception
                If SQLreader IsNot Nothing Then SQLreader.Close()
                SQLconnection.Close()
            End Try
        End Sub
#End Region

        ''' <summary>
        ''' Toggles the second panel of SplitContainer1 and keeps the menu item and this status
        ''' label showing the same text and image: image 5 with "Show Tool Panel" while collapsed,
        ''' image 4 with "Collapse Tool Panel" while shown.
        ''' </summary>
        Private Sub ToolStripStatusLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel4.Click
            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                CollapseToolPanelToolStripMenuItem.Text = "Show Tool Panel"
                CollapseToolPanelToolStripMenuItem.Image = Me.ImageList2.Images(5)
                ToolStripStatusLabel4.Text = "Show Tool Panel"
                ToolStripStatusLabel4.Image = Me.ImageList2.Images(5)
            Else
                SplitContainer1.Panel2Collapsed = False
                CollapseToolPanelToolStripMenuItem.Text = "Collapse Tool Panel"
                CollapseToolPanelToolStripMenuItem.Image = Me.ImageList2.Images(4)
                ToolStripStatusLabel4.Text = "Collapse Tool Panel"
                ToolStripStatusLabel4.Image = Me.ImageList2.Images(4)
            End If
        End Sub

        Private Sub CollapseToolPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseToolPanelToolStripMenuItem.Click
            ' The menu item forwards to the status-label handler so both controls share one toggle
            ' and stay in step.
            ToolStripStatusLabel4_Click(sender, e)
        End Sub

        ''' <summary>
        ''' Switches the program to another database file, records the path in config.mvc in the
        ''' startup folder, and reloads. Any exception is shown in a message.
        ''' </summary>
        Private Sub ImportDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDBToolStripMenuItem.Click
            Try
                Dim newNG As New frm_ManagedNG
                ' frm_ManagedNG is shown modally first and its result is not checked, so the file
                ' dialog follows however that form is closed.
                newNG.ShowDialog()
                Dim OFD As New OpenFileDialog
                OFD.Filter = "Mobile Vehicle Admin Database|*.mva"
                Dim dr As DialogResult = OFD.ShowDialog
                ' Cancelling the file dialog leaves config.mvc and Config.filepath unchanged.
                If dr = DialogResult.OK Then
                    ' A non-empty Config.filepath leads to updating tbl_Config, an empty one to
                    ' inserting a first row. The UPDATE has no WHERE clause, so it rewrites DBPath
                    ' on every row of the table.
                    If Not Config.filepath = "" Then
                        ' config.mvc in the startup folder is opened with the same password as the
                        ' vehicle database.
                        Dim dbcon As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & Config.CNpwInformation)
                        dbcon.Open()
                        Using MyTransaction As SQLite.SQLiteTransaction = dbcon.BeginTransaction()
                            Using MyCommand As SQLite.SQLiteCommand = dbcon.CreateCommand()
                                MyCommand.CommandText = "UPDATE tbl_Config SET DBPath=@path"
                                MyCommand.Parameters.AddWithValue("@path", OFD.FileName)
                                MyCommand.ExecuteNonQuery()
                            End Using
                            MyTransaction.Commit()
                        End Using
                        dbcon.Close()
                        ' Config.filepath changes only after the config write has committed, so an
                        ' exception during the write leaves the program on its current database;
                        ' getOptions and opendatabase run after the new path is in place.
                        Config.filepath = OFD.FileName
                        getOptions()
                        opendatabase()
                    Else
                        Dim cfgcon As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & Config.CNpwInformation)
                        cfgcon.Open()
                        Using MyTransaction As SQLite.SQLiteTransaction = cfgcon.BeginTransaction()
                            Using MyCommand As SQLite.SQLiteCommand = cfgcon.CreateCommand()
                                MyCommand.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@path)"
                                MyCommand.Parameters.AddWithValue("@path", OFD.FileName)
                                MyCommand.ExecuteNonQuery()
                            End Using
                            MyTransaction.Commit()
                        End Using
                        cfgcon.Close()
                        Config.filepath = OFD.FileName
                        getOptions()
                        opendatabase()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

#Region "Menu Items"

        ''' <summary>
        ''' The six date-range items form one radio group; each handler checks itself, clears the
        ''' other five and reloads through opendatabase.
        ''' </summary>
        Private Sub AllDatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllDatesToolStripMenuItem.Click
            AllDatesToolStripMenuItem.Checked = True
            LastOneWeekToolStripMenuItem.Checked = False
            LastTwoWeeksToolStripMenuItem.Checked = False
            MonthToDateToolStripMenuItem.Checked = False
            YearToDateToolStripMenuItem.Checked = False
            CustomDatesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub LastOneWeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastOneWeekToolStripMenuItem.Click
            AllDatesToolStripMenuItem.Checked = False
            LastOneWeekToolStripMenuItem.Checked = True
            LastTwoWeeksToolStripMenuItem.Checked = False
            MonthToDateToolStripMenuItem.Checked = False
            YearToDateToolStripMenuItem.Checked = False
            CustomDatesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub LastTwoWeeksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastTwoWeeksToolStripMenuItem.Click
            AllDatesToolStripMenuItem.Checked = False
            LastOneWeekToolStripMenuItem.Checked = False
            LastTwoWeeksToolStripMenuItem.Checked = True
            MonthToDateToolStripMenuItem.Checked = False
            YearToDateToolStripMenuItem.Checked = False
            CustomDatesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub MonthToDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthToDateToolStripMenuItem.Click
            AllDatesToolStripMenuItem.Checked = False
            LastOneWeekToolStripMenuItem.Checked = False
            LastTwoWeeksToolStripMenuItem.Checked = False
            MonthToDateToolStripMenuItem.Checked = True
            YearToDateToolStripMenuItem.Checked = False
            CustomDatesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub YearToDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearToDateToolStripMenuItem.Click
            AllDatesToolStripMenuItem.Checked = False
            LastOneWeekToolStripMenuItem.Checked = False
            LastTwoWeeksToolStripMenuItem.Checked = False
            MonthToDateToolStripMenuItem.Checked = False
            YearToDateToolStripMenuItem.Checked = True
            CustomDatesToolStripMenuItem.Checked = False
            opendatabase()
        End Sub

        Private Sub CustomDatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomDatesToolStripMenuItem.Click
            Dim newCD As New frm_CustomDates
            Dim dr As New DialogResult
            dr = newCD.ShowDialog
            ' Check marks move to Custom Dates only when the dialog returns OK, but opendatabase
            ' below runs in either case, so a cancelled dialog still reloads with the earlier
            ' check marks left as they were.
            If dr = Windows.Forms.DialogResult.OK Then
                AllDatesToolStripMenuItem.Checked = False
                LastOneWeekToolStripMenuItem.Checked = False
                LastTwoWeeksToolStripMenuItem.Checked = False
                MonthToDateToolStripMenuItem.Checked = False
                YearToDateToolStripMenuItem.Checked = False
                CustomDatesToolStripMenuItem.Checked = True
            End If
            opendatabase()
        End Sub

#End Region

        ''' <summary>
        ''' Shows Label1, with the entry's notes as its tooltip, when a selected row has non-empty
        ''' Notes in tbl_Entry. The event also fires when a selection is cleared; with no selected
        ''' indices the loop does nothing and Label1 keeps its last state.
        ''' </summary>
        Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
            If ListView1.SelectedItems Is Nothing Then
            Else
                Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
                Dim SQLcommand As SQLiteCommand
                Dim SQLreader As SQLiteDataReader
                Dim SQLquery As String
                Dim nID As Integer
                Dim IDs As Windows.Forms.ListView.SelectedIndexCollection = ListView1.SelectedIndices
                ' With several rows selected each is queried in turn, and the last one decides
                ' whether Label1 is visible and which notes the tooltip holds.
                For Each nID In IDs
                    SQLquery = "SELECT Notes FROM tbl_Entry WHERE ID=@id"
                    SQLcommand = New SQLiteCommand(SQLquery, SQLconnection)
                    ' The entry ID is taken from sub-item 4 of the ListView1 row, so that column
                    ' has to hold tbl_Entry's ID for the lookup to find the entry.
                    SQLcommand.Parameters.AddWithValue("@id", ListView1.Items(nID).SubItems(4).Text)
                    SQLconnection.Open()
                    SQLreader = SQLcommand.ExecuteReader()
                    SQLreader.Read()
                    ' Both branches close the reader and connection, which lets the same
                    ' connection be opened again for the next selected index.
                    If SQLreader(0) Is System.DBNull.Value Or SQLreader(0).ToString = "" Then
                        Label1.Visible = False
                        SQLreader.Close()
                        SQLconnection.Close()
                    Else
                        Label1.Visible = True
                        ToolTip1.ToolTipTitle = "Notes"
                        ToolTip1.SetToolTip(Label1, SQLreader(0).ToString)
                        SQLreader.Close()
                        SQLconnection.Close()
                    End If
                Next
            End If
        End Sub
#End Region
    End Class
End Namespace
