Imports System.IO
Imports System.Threading.Tasks
Imports System.Data.SQLite

''' <summary>Starts the program on a database it creates itself and drives frm_Main as a user does.</summary>
Public Module Session
    ''' <summary>
    ''' Set by StartNew and read by Query, Exec and the seeding helpers, so every helper called
    ''' after a start works on that start's database file.
    ''' </summary>
    Public Db As String

    ''' <summary>Clean start: no config.mvc, a new database made through frm_Startup.</summary>
    Public Function StartNew(ByVal tag As String, ByRef main As frm_Main) As Task
        ' Each tag gives its own file; for example, tag "vehicles" gives mva-entries-vehicles.mva
        ' in the temp folder.
        Db = Path.Combine(Path.GetTempPath(), "mva-entries-" & tag & ".mva")
        File.Delete(Db)
        ' With both the database and config.mvc absent, the program starts as on a first run and
        ' shows frm_Startup; File.Delete does nothing when a file does not exist.
        File.Delete(Desktop.ConfigFile)
        ' The task of the running program is returned to the caller, which later passes it to
        ' Quit.
        Dim program As Task = Desktop.Start()
        Dim startup As frm_Startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        ' Button1 of frm_Startup leads to the file choice, where the new database path is given.
        Ui.ChooseFile(Db)
        ' frm_Main is awaited only after frm_Startup has gone, so it is the window opened on the
        ' new database.
        Gone(Function(f) f Is startup)
        main = Ui.WaitFor(Of frm_Main)()
        ' The function's result is the program task, so the main window goes back through the
        ' ByRef parameter.
        Return program
    End Function

    ''' <summary>Opens a form through a click, waiting the trial notice out first.</summary>
    Public Function Open(Of T As Form)(ByVal item As Object) As T
        Ui.Click(item)
        Ui.Nag()
        Return Ui.WaitFor(Of T)()
    End Function

    ''' <summary>Clicks OK of an entry form and waits for the reload (trial notice) and the form to close.</summary>
    Public Sub Save(ByVal form As Form, ByVal ok As Object)
        Ui.Click(ok)
        Ui.Nag()
        Gone(Function(f) f Is form)
    End Sub

    ''' <summary>Waits until no shown window matches.</summary>
    Public Sub Gone(ByVal match As Func(Of Form, Boolean))
        ' The deadline is Ui.Patience milliseconds from now; the loop checks again every 50 ms
        ' until no matching window is open.
        Dim until As Date = Now.AddMilliseconds(Ui.Patience)
        ' Only visible forms count, so a form that is hidden but still listed in
        ' Application.OpenForms already counts as gone.
        Do While Ui.Invoke(Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible AndAlso match(f)))
            ' The timeout message names the windows still open, to show which dialog blocked the
            ' test.
            If Now > until Then Throw New TimeoutException("Still open: " & Ui.OpenFormNames())
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits until the window thread shows the expected value, then asserts it.</summary>
    Public Sub Expect(ByVal expected As String, ByVal actual As Func(Of String))
        Dim until As Date = Now.AddMilliseconds(Ui.Patience)
        ' The value is read again every 100 ms until it equals the expected value or the deadline
        ' passes; the loop itself never fails.
        Do Until Ui.Invoke(actual) = expected OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        ' A final read is asserted, so a timeout ends as an ordinary assertion failure that shows
        ' the last value seen, not as a TimeoutException.
        Assert.Equal(expected, Ui.Invoke(actual))
    End Sub

    ''' <summary>Column col of the listed entries, joined by "|".</summary>
    Public Function Listed(ByVal main As frm_Main, Optional ByVal col As Integer = 1) As Func(Of String)
        ' Returns a function rather than a value, so Expect can read the list again on each poll;
        ' for example, column 1 of two rows may read "Client visit|Parking", and column 3 gives
        ' the amounts.
        Return Function() String.Join("|", main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(col).Text))
    End Function

    Public Sub SelectRow(ByVal main As frm_Main, ByVal row As Integer)
        Ui.Invoke(Sub()
                      ' Earlier selections are cleared first, so the given row is the only one
                      ' selected when the program reads the selection.
                      main.ListView1.SelectedItems.Clear()
                      main.ListView1.Items(row).Selected = True
                  End Sub)
    End Sub

    Public Sub DoubleClickRow(ByVal main As frm_Main, ByVal row As Integer)
        SelectRow(main, row)
        ' OnMouseDoubleClick is protected, so it is reached through reflection on Control and
        ' raised with a left-button, two-click event at (5, 5); the row selected just before is
        ' the one the double-click acts on.
        Ui.Act(Sub() GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.ListView1, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)}))
    End Sub

    Public Function Query(ByVal sql As String) As Object
        ' Each call opens its own connection with the same password setting the program uses, and
        ' closes it at End Using.
        Using c As New SQLiteConnection("Data Source=" & Db & ";Password=" & Config.CNpwInformation)
            c.Open()
            ' ExecuteScalar gives the first column of the first row; SQLite returns COUNT(*) as a
            ' Long, which is why tests compare with 2L or 0L, and text columns come back as
            ' strings such as "12500".
            Return New SQLiteCommand(sql, c).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Adds a vehicle through frm_NewVehicle opened by item; the options notice follows the save.</summary>
    Public Sub AddVehicle(ByVal item As Object, ByVal name As String, Optional ByVal picture As String = "")
        Dim v As frm_NewVehicle = Open(Of frm_NewVehicle)(item)
        Ui.Invoke(Sub()
                      v.tb_name.Text = name
                      ' Every vehicle added here starts at odometer 12000, which later checks such
                      ' as "Golf/12000/..." depend on.
                      v.num_odometer.Value = 12000
                      v.tb_picture.Text = picture
                  End Sub)
        Ui.Click(v.bt_ok)
        ' The first "OK" answers the options notice that follows the save, before the window is
        ' awaited.
        Ui.Answer("OK")
        Ui.Nag()
        Gone(Function(f) f Is v)
    End Sub

    ''' <summary>Runs SQL on the test database with @p0, @p1... as parameters.</summary>
    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using c As New SQLiteConnection("Data Source=" & Db & ";Password=" & Config.CNpwInformation)
            c.Open()
            Logbook.Sql(c, sql, values)
        End Using
    End Sub

    ''' <summary>Stores a vehicle row as frm_NewVehicle does; the program lists it at its next reload.</summary>
    Public Sub SeedVehicle(ByVal odometer As Integer)
        ' The odometer is stored as text, as in the other columns; the row stays unlisted until a
        ' reload, which Vehicle triggers.
        Exec("INSERT INTO tbl_Vehicles(Vehicle_Type, Name, Year, Current_Odometer, Tank, Picture) VALUES('Passenger Vehicle', 'Golf', '2020', @p0, '60', '')", odometer.ToString)
    End Sub

    ''' <summary>Stores an entry row of the active test vehicle "Golf" as the entry forms do.</summary>
    Public Sub SeedEntry(ByVal id As Integer, ByVal type As String, ByVal day As Date, ByVal odometer As Integer, ByVal amount As String, Optional ByVal name As String = "", Optional ByVal quantity As String = "", Optional ByVal price As String = "", Optional ByVal notes As String = "")
        ' The date is stored as yyyy-MM-dd text, e.g. 2023-06-05, and the vendor is always Shell;
        ' quantity goes to Custom1 and price to Custom2, the columns the fuel tests read back.
        Exec("INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) VALUES(@p0, @p1, @p2, @p3, @p4, 'Golf', @p5, 'Shell', @p6, @p7, @p8)", id, name, notes, day.ToString("yyyy-MM-dd"), odometer.ToString, type, amount, quantity, price)
    End Sub

    Public Function Money(ByVal ParamArray values() As Decimal) As String
        ' Each value is formatted as currency in the current culture, the way the list's amount
        ' column shows it; for example, Money(60, 120) under en-US gives "$60.00|$120.00".
        Return String.Join("|", values.Select(Function(v) String.Format("{0:C}", v)))
    End Function

    ''' <summary>Stores a vehicle and lets the program list it through a reload (View > Date Range > All Dates).</summary>
    Public Sub Vehicle(ByVal main As frm_Main, ByVal odometer As Integer)
        ' The seeded row becomes visible only after the All Dates filter makes the program reload,
        ' and the status line naming Golf shows that the reload has happened.
        SeedVehicle(odometer)
        Ui.Click(main.AllDatesToolStripMenuItem)
        Ui.Nag()
        Expect("Active Vehicle: Golf", Function() main.ToolStripStatusLabel1.Text)
    End Sub

    Public Sub Quit(ByVal main As frm_Main, ByVal program As Task)
        ' Closing the main window ends the program, and Ui.Finish receives the task that
        ' Desktop.Start returned.
        Ui.Invoke(Sub() main.Close())
        Ui.Finish(program)
    End Sub

End Module

Public Class EntryTests
    <Fact>
    Public Sub VehiclesAddEditDeleteAndPicture()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("vehicles", main)
        Dim pic As String = Path.Combine(Path.GetTempPath(), "mva-entries-vehicle.png")
        ' A 40 by 30 image, so a width of 40 later shows that this picture was loaded.
        Using b As New Bitmap(40, 30)
            b.Save(pic, Imaging.ImageFormat.Png)
        End Using

        Dim v As frm_NewVehicle = Session.Open(Of frm_NewVehicle)(main.ToolStripButton3)
        ' OK on an empty form must be refused with a message asking for the vehicle name; the form
        ' then stays open to be cancelled.
        Ui.Click(v.bt_ok)
        Assert.Contains("vehicle name", Ui.Answer("OK"))
        Ui.Click(v.bt_cancel)
        Session.Gone(Function(f) f Is v)
        Session.AddVehicle(main.ToolStripButton3, "Golf", pic)
        Session.Expect("Active Vehicle: Golf", Function() main.ToolStripStatusLabel1.Text)
        ' Image width 40 shows that the main window loaded the chosen picture for the new active
        ' vehicle.
        Assert.Equal(40, Ui.Invoke(Function() main.PictureBox1.Image.Width))

        ' A repair entry for Golf, needed later to show that the entry follows the rename and goes
        ' with the delete.
        Session.SeedEntry(0, "2", Date.Today, 12000, "120", name:="Tune up")

        ' An edit closed by the window's close box: the next new vehicle is added, not saved over Golf.
        v = Session.Open(Of frm_NewVehicle)(main.ToolStripButton2)
        ' The form is closed directly rather than through bt_cancel, which is the path the comment
        ' above concerns.
        Ui.Invoke(Sub() v.Close())
        Session.Gone(Function(f) f Is v)
        ' File > New > Vehicle: stored, but the trial lists only the first vehicle.
        Session.AddVehicle(main.VehicToolStripMenuItem, "Polo")
        ' Both vehicles are in the table, although the combo lists only Golf.
        Assert.Equal(2L, Session.Query("SELECT COUNT(*) FROM tbl_Vehicles"))
        Session.Expect("Golf", Function() String.Join("|", main.ToolStripComboBox1.Items.Cast(Of Object)()))

        v = Session.Open(Of frm_NewVehicle)(main.ToolStripButton2)
        ' The edit form is filled from the stored Golf row: its name, the odometer 12000 given by
        ' AddVehicle, and the picture path.
        Assert.Equal("Golf/12000/" & pic, Ui.Invoke(Function() v.tb_name.Text & "/" & v.num_odometer.Value & "/" & v.tb_picture.Text))
        Ui.Invoke(Sub() v.tb_name.Text = "Golf GTI")
        Ui.Click(v.bt_ok)
        Ui.Answer("OK")
        Ui.Nag()
        Session.Gone(Function(f) f Is v)
        Session.Expect("Golf GTI", Function() main.ToolStripComboBox1.Text)
        ' The entry seeded under the name Golf is still listed after the rename; the description
        ' column shows the name followed by the vendor in parentheses.
        Session.Expect("Tune up (Shell)", Session.Listed(main))

        Ui.Click(main.VehiclePictureToolStripMenuItem)
        Dim p As frm_VehiclePicture = Ui.WaitFor(Of frm_VehiclePicture)()
        ' The picture window's title is the vehicle's new name, and its image is the same
        ' 40-pixel-wide bitmap.
        Assert.Equal("Golf GTI/40", Ui.Invoke(Function() p.Text & "/" & p.PictureBox1.Image.Width))
        Ui.Click(p.CloseToolStripMenuItem)
        Session.Gone(Function(f) f Is p)

        ' Deleting the active vehicle takes its entries along; the combo and the list move to the next one.
        Ui.Click(main.ToolStripButton1)
        ' "Yes" confirms the delete, and the reload that follows is waited out before checking.
        Ui.Answer("Yes")
        Ui.Nag()
        Session.Expect("Polo", Function() main.ToolStripComboBox1.Text)
        Session.Expect("Active Vehicle: Polo", Function() main.ToolStripStatusLabel1.Text)
        Session.Expect("", Session.Listed(main))
        Assert.Equal(0L, Session.Query("SELECT COUNT(*) FROM tbl_Entry"))
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub ReportsAndOpenDbTellWhenTheDatabaseFails()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("gone", main)
        Session.SeedEntry(0, "3", Date.Today, 12000, "5", name:="Parking")
        Session.Vehicle(main, 12000)
        ' Deleting the database file after it has been listed means the next reports fail on their
        ' query, and their message must name tbl_Entry.
        File.Delete(Session.Db)
        ' The print (ToolStripMenuItem1) and the print preview (ToolStripMenuItem2) must both
        ' report the failure.
        For Each report In {main.ToolStripMenuItem1, main.ToolStripMenuItem2}
            Ui.Click(report)
            Ui.Nag()
            Assert.Contains("tbl_Entry", Ui.Answer("OK"))
        Next
        ' File > Open DB on a file that is not a database.
        File.WriteAllText(Session.Db, "not a log book")
        Ui.Click(main.ImportDBToolStripMenuItem)
        Ui.Nag()
        Ui.ChooseFile(Session.Db)
        Ui.Answer("OK") ' the options of this start are not set
        ' The second message must say that the chosen file is not a database.
        Assert.Contains("not a database", Ui.Answer("OK"))
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub FuelAndRepairAddEditDelete()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("fuelrepair", main)
        Session.Vehicle(main, 12000)

        Dim f As frm_NewFuel = Session.Open(Of frm_NewFuel)(main.ToolStripButton4)
        Ui.Click(f.Button1)
        ' OK on an empty fuel form must be refused with a message asking for a vendor.
        Assert.Contains("vendor", Ui.Answer("OK"))
        Ui.Invoke(Sub()
                      f.cb_vendor.SelectedItem = "Shell"
                      f.num_odometer.Value = 12500
                      f.tb_num.Text = "40"
                      f.tb_cost.Text = "1.5"
                      ' The total, 60, equals 40 × 1.5; the calculator is not used here, so the
                      ' three values are typed to agree.
                      f.tb_totalcost.Text = "60"
                  End Sub)
        Session.Save(f, f.Button1)
        Dim r As frm_NewRepair = Session.Open(Of frm_NewRepair)(main.RepairOrMaintenanceToolStripMenuItem)
        Ui.Click(r.OK_Button)
        Assert.Contains("description", Ui.Answer("OK"))
        Ui.Invoke(Sub()
                      r.cb_description.SelectedItem = "Tune up"
                      r.tb_amount.Text = "120"
                  End Sub)
        Session.Save(r, r.OK_Button)
        ' The amounts are listed in the order the entries were made: fuel 60, then repair 120.
        Session.Expect(Session.Money(60, 120), Session.Listed(main, 3))
        ' Saving the fuel entry raised the vehicle's stored odometer from 12000 to the entry's
        ' 12500.
        Assert.Equal("12500", Session.Query("SELECT Current_Odometer FROM tbl_Vehicles"))

        Session.DoubleClickRow(main, 0)
        f = Ui.WaitFor(Of frm_NewFuel)()
        ' The edit form reopens with the saved vendor, quantity, price and odometer.
        Assert.Equal("Shell/40/1.5/12500", Ui.Invoke(Function() f.cb_vendor.Text & "/" & f.tb_num.Text & "/" & f.tb_cost.Text & "/" & f.num_odometer.Value))
        Ui.Invoke(Sub() f.tb_num.Text = "42")
        Session.Save(f, f.Button1)
        ' The quantity is stored in Custom1, and fuel entries carry Type '4'.
        Assert.Equal("42", Session.Query("SELECT Custom1 FROM tbl_Entry WHERE Type='4'"))

        Session.SelectRow(main, 1)
        Ui.Click(main.EditToolStripMenuItem)
        r = Ui.WaitFor(Of frm_NewRepair)()
        Assert.Equal("Tune up/120", Ui.Invoke(Function() r.cb_description.Text & "/" & r.tb_amount.Text))
        Ui.Invoke(Sub() r.cb_description.SelectedItem = "Rotate tires")
        Session.Save(r, r.OK_Button)
        ' After the edit, row 1 keeps its place and shows the new description.
        Session.Expect("Rotate tires", Function() main.ListView1.Items(1).SubItems(1).Text)

        Session.SelectRow(main, 1)
        Ui.Click(main.DeleteToolStripMenuItem)
        Ui.Answer("Yes")
        Ui.Nag()
        ' Only the fuel amount remains listed, and only one row remains in the table.
        Session.Expect(Session.Money(60), Session.Listed(main, 3))
        Assert.Equal(1L, Session.Query("SELECT COUNT(*) FROM tbl_Entry"))
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub TripAndExpenseAddEditDelete()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("tripexpense", main)
        Session.Vehicle(main, 12000)

        ' frm_NewTrip is named with its namespace, unlike the other forms.
        Dim t As Mobile_Vehicle_Admin_PPC.frm_NewTrip = Session.Open(Of Mobile_Vehicle_Admin_PPC.frm_NewTrip)(main.TripToolStripMenuItem1)
        Ui.Answer("OK") ' the trip form asks for the options while none are set
        ' The trip form is used only after the message box has closed.
        Session.Gone(Function(m) m.GetType().Name = "MessageBoxForm")
        Ui.Click(t.MenuItem1)
        ' MenuItem1 works as the trip form's OK, and an empty form must be refused with a message
        ' asking for a category.
        Assert.Contains("category", Ui.Answer("OK"))
        Ui.Invoke(Sub()
                      t.cb_vendor.SelectedItem = "Business"
                      t.tb_description.Text = "Client visit"
                  End Sub)
        Session.Save(t, t.MenuItem1)
        Dim x As frm_NewExpense = Session.Open(Of frm_NewExpense)(main.ToolStripButton7)
        Ui.Click(x.OK_Button)
        Assert.Contains("description", Ui.Answer("OK"))
        Ui.Invoke(Sub()
                      x.cb_description.SelectedItem = "Parking"
                      x.tb_amount.Text = "5"
                  End Sub)
        Session.Save(x, x.OK_Button)
        Session.Expect("Client visit|Parking", Session.Listed(main))
        ' The trip's stored odometer is 12100: the vehicle's 12000 plus the 100 that the edit form
        ' later shows in NumericUpDown1.
        Assert.Equal("12100", Session.Query("SELECT Odometer FROM tbl_Entry WHERE Type='1'"))

        Session.SelectRow(main, 0)
        Ui.Click(main.EditToolStripMenuItem)
        t = Ui.WaitFor(Of Mobile_Vehicle_Admin_PPC.frm_NewTrip)()
        ' The edit form shows the category, the description, an end odometer of 12100 and a
        ' distance of 100.
        Assert.Equal("Business/Client visit/12100/100", Ui.Invoke(Function() t.cb_vendor.Text & "/" & t.tb_description.Text & "/" & t.num_odometerEnd.Value & "/" & t.NumericUpDown1.Value))
        Ui.Invoke(Sub() t.cb_vendor.SelectedItem = "Personal")
        Session.Save(t, t.MenuItem1)
        ' The trip category is stored in Vendor, and changing it leaves the stored odometer at
        ' 12100.
        Assert.Equal("Personal/12100", Session.Query("SELECT Vendor || '/' || Odometer FROM tbl_Entry WHERE Type='1'"))

        Session.DoubleClickRow(main, 1)
        x = Ui.WaitFor(Of frm_NewExpense)()
        Assert.Equal("Parking/5", Ui.Invoke(Function() x.cb_description.Text & "/" & x.tb_amount.Text))
        Ui.Invoke(Sub() x.tb_amount.Text = "7")
        Session.Save(x, x.OK_Button)
        ' The new amount 7 appears in column 3 of the expense row.
        Session.Expect(Session.Money(7), Function() main.ListView1.Items(1).SubItems(3).Text)

        Session.SelectRow(main, 1)
        Ui.Click(main.DeleteToolStripMenuItem)
        Ui.Answer("Yes")
        Ui.Nag()
        ' Only the trip remains listed once the expense in row 1 is deleted.
        Session.Expect("Client visit", Session.Listed(main))
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub QuickSelectListAndFuelCalculator()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("quickselect", main)
        Session.Vehicle(main, 12000)
        Dim f As frm_NewFuel = Session.Open(Of frm_NewFuel)(main.FuelEntryToolStripMenuItem)
        ' An odometer set before browsing, to check that returning from the quick select list
        ' leaves the form's values as they were.
        Ui.Invoke(Sub() f.num_odometer.Value = 12345)

        Ui.Click(f.bt_browse)
        Dim q As frm_Vendors = Ui.WaitFor(Of frm_Vendors)()
        Ui.Invoke(Sub() q.tb_name.Text = "Aral")
        Ui.Click(q.bt_add)
        ' The polling waits for the list to take the added vendor before "Jet" is selected and
        ' deleted.
        Session.Expect("True", Function() q.lb_keywords.Items.Contains("Aral").ToString)
        Ui.Invoke(Sub() q.lb_keywords.SelectedItem = "Jet")
        Ui.Click(q.bt_delete)
        Session.Expect("False", Function() q.lb_keywords.Items.Contains("Jet").ToString)
        Ui.Click(q.OK_Button)
        Session.Gone(Function(w) w Is q)
        ' The fuel form's vendor list follows the quick select list (Aral added, Jet gone), and
        ' the odometer is still 12345.
        Session.Expect("True/False/12345", Function() f.cb_vendor.Items.Contains("Aral") & "/" & f.cb_vendor.Items.Contains("Jet") & "/" & f.num_odometer.Value)
        Ui.Invoke(Sub() f.cb_vendor.SelectedItem = "Aral")

        ' Fills some fields, opens the calculator with Button7, and picks which field
        ' frm_SelectCalcResult should compute.
        Dim calc = Sub(fill As Action, choice As Func(Of frm_SelectCalcResult, Button))
                       Ui.Invoke(fill)
                       Ui.Click(f.Button7)
                       Dim c As frm_SelectCalcResult = Ui.WaitFor(Of frm_SelectCalcResult)()
                       Ui.Click(choice(c))
                       Session.Gone(Function(w) w Is c)
                   End Sub
        calc(Sub()
                 f.tb_num.Text = "40"
                 f.tb_cost.Text = "1.5"
             End Sub, Function(c) c.bt_total)
        ' The total is 40 × 1.5 = 60, shown with four decimals, e.g. "60.0000".
        Session.Expect(FormatNumber(60, 4), Function() f.tb_totalcost.Text)
        calc(Sub() f.tb_totalcost.Text = "90", Function(c) c.bt_quantity)
        ' The quantity is the total 90 divided by the price 1.5, which is 60.
        Session.Expect(FormatNumber(60, 4), Function() f.tb_num.Text)
        calc(Sub() f.tb_num.Text = "45", Function(c) c.bt_price)
        ' The price is the total 90 divided by the quantity 45, which is 2, shown as
        ' FormatNumber(2, 4).
        Session.Expect(FormatNumber(2, 4), Function() f.tb_cost.Text)

        Session.Save(f, f.Button1)
        ' The stored values are those the calculator left: amount 90, quantity 45, and the price
        ' as the text shown in the form.
        Assert.Equal("Aral/90/45/" & FormatNumber(2, 4), Session.Query("SELECT Vendor || '/' || Amount || '/' || Custom1 || '/' || Custom2 FROM tbl_Entry"))
        ' Deleting "Jet" in the quick select list removed its row from tbl_Keyword.
        Assert.Equal(0L, Session.Query("SELECT COUNT(*) FROM tbl_Keyword WHERE Name='Jet'"))

        ' An entry whose vendor has left the quick select list opens for editing with no vendor chosen.
        Session.Exec("DELETE FROM tbl_Keyword WHERE Name='Aral'")
        Session.DoubleClickRow(main, 0)
        f = Ui.WaitFor(Of frm_NewFuel)()
        ' The vendor is empty while the quantity 45 is still shown.
        Assert.Equal("/45", Ui.Invoke(Function() f.cb_vendor.Text & "/" & f.tb_num.Text))
        ' Button2 closes the form without saving.
        Ui.Click(f.Button2)
        Session.Gone(Function(w) w Is f)
        Session.Quit(main, program)
    End Sub

    ''' <summary>Clicks a filter and checks the status line, the list and that only the clicked item of its menu is checked.</summary>
    Private Sub Filter(ByVal main As frm_Main, ByVal item As ToolStripMenuItem, ByVal status As Func(Of String), ByVal listed As String, Optional ByVal dialog As Action = Nothing)
        Ui.Click(item)
        ' The dialog step runs after the click but before the reload is waited out, so a filter
        ' that opens a dialog can be answered first.
        If dialog IsNot Nothing Then dialog()
        Ui.Nag()
        Session.Expect(listed, Session.Listed(main, 3))
        ' The checked items of the menu are joined by commas, so a second checked item would show
        ' as "A,B" and fail; the status text is read on both sides, so the comparison concerns
        ' only the check marks.
        Assert.Equal(item.Name & "/" & Ui.Invoke(status), Ui.Invoke(Function() String.Join(",", item.Owner.Items.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked).Select(Function(i) i.Name)) & "/" & status()))
    End Sub

    <Fact>
    Public Sub FiltersDateRangeAndEntryType()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("filters", main)
        Dim today As Date = Date.Today
        Dim tenDays As Date = today.AddDays(-10)
        Session.SeedVehicle(12000)
        ' Three entries are spread in time: fuel 60 today, a repair of 120 ten days ago, and
        ' another expense of 5 two years ago.
        Session.SeedEntry(0, "4", today, 12000, "60", quantity:="40", price:="1.5")
        Session.SeedEntry(1, "2", tenDays, 11900, "120", name:="Tune up")
        Session.SeedEntry(2, "3", today.AddYears(-2), 8000, "5", name:="Parking")
        Dim typeLabel As Func(Of String) = Function() main.ToolStripStatusLabel3.Text
        Dim dateLabel As Func(Of String) = Function() main.ToolStripStatusLabel5.Text

        Filter(main, main.FuelEntriesToolStripMenuItem, typeLabel, Session.Money(60))
        Assert.Equal("Entry Type: Fuel Entries", Ui.Invoke(typeLabel))
        Filter(main, main.RepairsAndMaintenanceToolStripMenuItem, typeLabel, Session.Money(120))
        ' No trips are seeded, so the Trips filter lists nothing.
        Filter(main, main.TripsToolStripMenuItem, typeLabel, "")
        Filter(main, main.OtherExpensesToolStripMenuItem, typeLabel, Session.Money(5))
        Filter(main, main.AllEntriesToolStripMenuItem, typeLabel, Session.Money(60, 120, 5))

        Filter(main, main.LastOneWeekToolStripMenuItem, dateLabel, Session.Money(60))
        Assert.Equal("Date Range: " & today.AddDays(-7).ToShortDateString & " - " & today.ToShortDateString, Ui.Invoke(dateLabel))
        Filter(main, main.LastTwoWeeksToolStripMenuItem, dateLabel, Session.Money(60, 120))
        ' The entry from ten days ago is in the month only when both dates share a month; on the
        ' 5th, for example, it falls in the month before and only 60 is listed.
        Filter(main, main.MonthToDateToolStripMenuItem, dateLabel, If(tenDays.Month = today.Month, Session.Money(60, 120), Session.Money(60)))
        Filter(main, main.YearToDateToolStripMenuItem, dateLabel, If(tenDays.Year = today.Year, Session.Money(60, 120), Session.Money(60)))

        ' A range from two years ago to ten days ago holds the repair and the old expense, but not
        ' today's fuel entry.
        Filter(main, main.CustomDatesToolStripMenuItem, dateLabel, Session.Money(120, 5),
               Sub()
                   Dim d As frm_CustomDates = Ui.WaitFor(Of frm_CustomDates)()
                   Ui.Invoke(Sub()
                                 d.dtp_start.Value = today.AddYears(-2)
                                 d.dtp_end.Value = tenDays
                             End Sub)
                   Ui.Click(d.OK_Button)
               End Sub)
        Filter(main, main.AllDatesToolStripMenuItem, dateLabel, Session.Money(60, 120, 5))
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub DateRangeBoundsIncludeTheirFirstAndLastDay()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("bounds", main)
        Dim today As Date = Date.Today
        Session.Vehicle(main, 12000)
        ' Per range: the first day listed, the day before not, today listed, tomorrow not.
        Dim ranges As New Dictionary(Of ToolStripMenuItem, Date) From {
            {main.LastOneWeekToolStripMenuItem, today.AddDays(-7)},
            {main.LastTwoWeeksToolStripMenuItem, today.AddDays(-14)},
            {main.MonthToDateToolStripMenuItem, New Date(today.Year, today.Month, 1)},
            {main.YearToDateToolStripMenuItem, New Date(today.Year, 1, 1)},
            {main.CustomDatesToolStripMenuItem, today.AddDays(-3)}}
        ' The table is emptied for each range and seeded with four entries, whose amounts 1 to 4
        ' identify the day each one falls on.
        For Each range In ranges
            Session.Exec("DELETE FROM tbl_Entry")
            Session.SeedEntry(0, "3", range.Value, 1, "1", name:="First day")
            Session.SeedEntry(1, "3", range.Value.AddDays(-1), 1, "2", name:="Day before")
            Session.SeedEntry(2, "3", today, 1, "3", name:="Today")
            Session.SeedEntry(3, "3", today.AddDays(1), 1, "4", name:="Tomorrow")
            Ui.Invoke(Sub()
                          ' The range is applied as the program would apply it: only its item is
                          ' checked, the dates are set and ReadEntry runs directly, so the custom
                          ' range needs no dialog.
                          For Each i As ToolStripMenuItem In main.DateRangeToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)()
                              i.Checked = i Is range.Key
                          Next
                          main.start_date.Value = range.Value
                          main.end_date.Value = today
                          main.ReadEntry()
                      End Sub)
            ' The range's text is put on both sides, so a failure names the range while only the
            ' amounts decide the result; 1 and 3 mean the first day and today are listed.
            Assert.Equal(range.Key.Text & ": " & Session.Money(1, 3), range.Key.Text & ": " & Ui.Invoke(Session.Listed(main, 3)))
        Next
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub QuickStatisticsChartNotesAndToolPanel()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("statistics", main)
        Dim today As Date = Date.Today
        Session.SeedEntry(0, "4", today.AddDays(-20), 10000, "60", quantity:="40", price:="1.5")
        Session.SeedEntry(1, "2", today.AddDays(-10), 10200, "100", name:="Tune up", notes:="Brake pads")
        Session.SeedEntry(2, "4", today.AddDays(-5), 10500, "48", quantity:="30", price:="1.6")
        ' The vehicle is stored after the entries, so the reload in Vehicle lists all three
        ' together.
        Session.Vehicle(main, 10500)
        ' Takes items 3 to 9 of ListView2 and keeps every second one (items 3, 5, 7 and 9), then
        ' joins all their subitem texts.
        Dim stats As Func(Of String) = Function() String.Join("|", main.ListView2.Items.Cast(Of ListViewItem)().Skip(3).Take(7).Where(Function(i, n) n Mod 2 = 0).SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text)))
        ' Reads Chart1.Value(0, n) for n from 0 to 2, joined by "|".
        Dim chart As Func(Of String) = Function() String.Join("|", Enumerable.Range(0, 3).Select(Function(n) main.Chart1.Value(0, n)))
        Dim u As String = " " & Config.Volume, d As String = " " & Config.Distance
        ' Average price, all costs, odometer spread, fuel per 100, cost per 100, fuel used, fuel cost.
        Session.Expect(String.Format("{0:C} per{1}|{2:C}|500{3}|14.00{1} per 100{3}|70.00{1}|{4:C} per 100{3}|{5:C}", 1.55D, u, 208D, d, 41.6D, 108D), stats)
        Assert.Equal("1.5|1.6", Ui.Invoke(Function() main.Chart1.Value(0, 0) & "|" & main.Chart1.Value(0, 1)))

        ' A new fuel entry reloads the list, and the panel and the chart follow it.
        Dim f As frm_NewFuel = Session.Open(Of frm_NewFuel)(main.ToolStripButton4)
        Ui.Invoke(Sub()
                      f.cb_vendor.SelectedItem = "Shell"
                      f.num_odometer.Value = 11000
                      f.tb_num.Text = "50"
                      f.tb_cost.Text = "1.7"
                      f.tb_totalcost.Text = "85"
                  End Sub)
        Session.Save(f, f.Button1)
        ' With 50 at 1.7 (85) at 11000 added: the average is 1.6, costs 293, spread 1,000, fuel
        ' 120 (12.00 per 100), costs per 100 29.3, fuel cost 193.
        Session.Expect(String.Format("{0:C} per{1}|{2:C}|1,000{3}|12.00{1} per 100{3}|120.00{1}|{4:C} per 100{3}|{5:C}", 1.6D, u, 293D, d, 29.3D, 193D), stats)
        Assert.Equal("1.5|1.6|1.7", Ui.Invoke(chart))

        Session.SelectRow(main, 1)
        ' Row 1 is the repair with notes: Label1 is shown, and its tooltip holds the notes text.
        Assert.Equal("True/Brake pads", Ui.Invoke(Function() main.Label1.Visible & "/" & main.ToolTip1.GetToolTip(main.Label1)))
        Session.SelectRow(main, 0)
        ' The fuel entry in row 0 has no notes, so Label1 is hidden.
        Assert.False(Ui.Invoke(Function() main.Label1.Visible))

        Ui.Click(main.ToolStripStatusLabel4)
        ' The status label and the menu item both change their text with the panel, and each
        ' toggles it.
        Session.Expect("True/Show Tool Panel/Show Tool Panel", Function() main.SplitContainer1.Panel2Collapsed & "/" & main.ToolStripStatusLabel4.Text & "/" & main.CollapseToolPanelToolStripMenuItem.Text)
        Ui.Click(main.CollapseToolPanelToolStripMenuItem)
        Session.Expect("False/Collapse Tool Panel/Collapse Tool Panel", Function() main.SplitContainer1.Panel2Collapsed & "/" & main.ToolStripStatusLabel4.Text & "/" & main.CollapseToolPanelToolStripMenuItem.Text)
        Session.Quit(main, program)
    End Sub

    <Fact>
    Public Sub RemindersAddManageAndDueAtStart()
        Dim main As frm_Main = Nothing
        Dim program = Session.StartNew("reminders", main)
        Session.SeedEntry(0, "4", Date.Today, 11000, "60", quantity:="40", price:="1.5")
        Session.SeedEntry(1, "4", Date.Today, 12000, "60", quantity:="40", price:="1.5")
        Session.Vehicle(main, 12000)

        Dim r As frm_Reminder = Session.Open(Of frm_Reminder)(main.ToolStripButton8)
        Ui.Click(r.OK_Button)
        Assert.Contains("description", Ui.Answer("OK"))
        ' For a vehicle at 12000, the form proposes an odometer of 15000, and the empty form stays
        ' open after the refusal.
        Assert.Equal(15000D, Ui.Invoke(Function() r.num_odometer.Value))
        Ui.Invoke(Sub() r.cb_description.SelectedItem = "Tune up")
        Ui.Click(r.OK_Button)
        Session.Gone(Function(w) w Is r)
        r = Session.Open(Of frm_Reminder)(main.ReminderToolStripMenuItem1)
        Ui.Invoke(Sub()
                      r.cb_description.SelectedItem = "General Service"
                      ' Dated yesterday, so this reminder is due by date at the next start.
                      r.DateTimePicker1.Value = Date.Today.AddDays(-1)
                  End Sub)
        Ui.Click(r.OK_Button)
        Session.Gone(Function(w) w Is r)

        Dim m As frm_ManageReminders = Session.Open(Of frm_ManageReminders)(main.ManageRemindersToolStripMenuItem)
        Dim shown As Func(Of String) = Function() m.Label2.Text & ": " & String.Join("|", m.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(2).Text))
        ' Label2 names the vehicle, and column 2 shows each reminder's odometer with grouping.
        Session.Expect("Golf: Tune up 15,000|General Service 15,000", shown)
        ' Button1 adds a reminder from this window, Button2 edits the selected one, Button3
        ' deletes it and Button4 closes the window.
        Ui.Click(m.Button1)
        r = Ui.WaitFor(Of frm_Reminder)()
        Ui.Invoke(Sub()
                      r.cb_description.SelectedItem = "Rotate tires"
                      r.num_odometer.Value = 12000
                  End Sub)
        Ui.Click(r.OK_Button)
        Session.Expect("Golf: Tune up 15,000|General Service 15,000|Rotate tires 12,000", shown)
        Ui.Invoke(Sub() m.ListView1.Items(0).Selected = True)
        Ui.Click(m.Button2)
        r = Ui.WaitFor(Of frm_Reminder)()
        Assert.Equal("Tune up/15000", Ui.Invoke(Function() r.cb_description.Text & "/" & r.num_odometer.Value))
        Ui.Invoke(Sub() r.cb_description.SelectedItem = "Radiator flush")
        Ui.Click(r.OK_Button)
        Session.Expect("Golf: Radiator flush 15,000|General Service 15,000|Rotate tires 12,000", shown)
        Ui.Invoke(Sub() m.ListView1.Items(0).Selected = True)
        Ui.Click(m.Button3)
        Session.Expect("Golf: General Service 15,000|Rotate tires 12,000", shown)
        ' A reminder whose description has left the keyword list opens with none chosen.
        Session.Exec("DELETE FROM tbl_Keyword WHERE Name='Rotate tires'")
        ' After the delete, item 1 is Rotate tires.
        Ui.Invoke(Sub() m.ListView1.Items(1).Selected = True)
        Ui.Click(m.Button2)
        r = Ui.WaitFor(Of frm_Reminder)()
        Assert.Equal("/12000", Ui.Invoke(Function() r.cb_description.Text & "/" & r.num_odometer.Value))
        Ui.Click(r.Cancel_Button)
        Session.Gone(Function(w) w Is r)
        Ui.Click(m.Button4)
        Session.Gone(Function(w) w Is m)
        ' The program is closed before the database is changed, so the next start reads the
        ' updated reminders.
        Session.Quit(main, program)

        ' At the next start the reminders due by date and by odometer are shown, one after the other,
        ' each once though General Service is due both ways.
        Session.Exec("UPDATE tbl_Reminders SET Odometer='11000' WHERE Name='General Service'")
        ' config.mvc is left in place this time, so no frm_Startup is awaited; the start goes
        ' straight to the reminder dialogs.
        program = Desktop.Start()
        Ui.Answer("OK")
        Ui.Nag()
        ' The dialogs are expected in this order, one at a time, each closed with OK before the
        ' next one.
        For Each name As String In {"General Service", "Rotate tires"}
            Dim due As frm_ReminderDialog = Ui.WaitFor(Of frm_ReminderDialog)()
            Assert.Equal(name, Ui.Invoke(Function() due.lb_name.Text))
            Ui.Click(due.OK_Button)
            Session.Gone(Function(w) w Is due)
        Next
        ' The dialogs open while frm_Main loads; the quick statistics come next, and then it may be closed.
        main = Ui.WaitFor(Of frm_Main)()
        Session.Expect("True", Function() (main.ListView2.Items.Count > 0).ToString)
        Session.Quit(main, program)
    End Sub
End Class
