''' <summary>
''' Drives the running program through the main window's menus to add, edit and delete log entries,
''' then checks both the main list and the rows written to the database. Each test builds a fresh
''' database with Pocket.Prepare, so the vehicle Car starts at odometer 20000 with a mileage rate of
''' 0.5. Where a test needs existing entries, it seeds them with Pocket.Entry. The program must be
''' started and its main window found before any click. Pocket.Quit must end it before the database
''' is queried, so the SQL checks see what the program saved.
''' </summary>
Public Class EntryTests
    <Fact>
    Public Sub FuelEntryIsSavedWithCalculatedTotal()
        Dim db As String = Pocket.Prepare("fuel", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem9)
        Ui.Nag()
        Dim fuel = Ui.WaitFor(Of frm_NewFuel)()
        ' Saving before a vendor is chosen is refused: the message box mentions the vendor, and
        ' the form stays open for the values filled in below.
        Ui.Click(fuel.MenuItem1)
        Assert.Contains("vendor", Pocket.Answer("OK"))
        Ui.Invoke(Sub()
                      fuel.cb_vendor.SelectedIndex = 1
                      fuel.tb_num.Text = "40"
                      fuel.tb_cost.Text = "1.5"
                      fuel.num_odometer.Value = 20500
                  End Sub)
        ' Button1 leads to the calculation choice, where picking bt_total sets the total to
        ' quantity times unit price: 40 × 1.5 = 60, shown as 60.0000.
        Ui.Click(fuel.Button1)
        Dim calc = Ui.WaitFor(Of frm_SelectCalcResult)()
        Pocket.Close(calc.bt_total, calc)
        Assert.Equal("60.0000", Ui.Invoke(Function() fuel.tb_totalcost.Text))
        Pocket.Close(fuel.MenuItem1, fuel)
        Assert.StartsWith("40 ltr @ ", Pocket.Rows(main).Single())
        Pocket.Quit(main, program)
        ' Vendor index 1 is stored as BP. Fuel is type 4, with the quantity in Custom1 and the
        ' unit price in Custom2. Saving also moves the vehicle's odometer from 20000 to the
        ' entered 20500.
        Assert.Equal({"BP"}, Pocket.Sql(db, "SELECT Vendor FROM tbl_Entry WHERE Type='4' AND Amount='60.0000' AND Custom1='40' AND Custom2='1.5'"))
        Assert.Equal({"20500"}, Pocket.Sql(db, "SELECT Current_Odometer FROM tbl_Vehicles"))
    End Sub

    <Fact>
    Public Sub RepairEntryIsSaved()
        Dim db As String = Pocket.Prepare("repair", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem10)
        Ui.Nag()
        Dim repair = Ui.WaitFor(Of frm_NewRepair)()
        Ui.Invoke(Sub()
                      repair.cb_description.SelectedIndex = 0
                      repair.tb_vendor.Text = "Garage"
                      repair.tb_amount.Text = "120"
                      repair.num_odometer.Value = 20300
                  End Sub)
        ' Closing the vendor list with OK keeps the typed vendor Garage, which the listed
        ' description 'General Service (Garage)' shows.
        Ui.Click(repair.bt_browse)
        Dim vendors = Ui.WaitFor(Of frm_Vendors)()
        Pocket.Close(vendors.OK_Button, vendors)
        Pocket.Close(repair.MenuItem1, repair)
        Assert.Equal({"General Service (Garage)"}, Pocket.Rows(main))
        Pocket.Quit(main, program)
        Assert.Equal({"20300 120"}, Pocket.Sql(db, "SELECT Odometer || ' ' || Amount FROM tbl_Entry WHERE Type='2'"))
    End Sub

    <Fact>
    Public Sub TripEntryCostsDistanceTimesMileageRate()
        Dim db As String = Pocket.Prepare("trip", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem11)
        Ui.Nag()
        Dim trip = Ui.WaitFor(Of frm_NewTrip)()
        ' The rate box starts at the 0.5 mileage rate that Pocket.Prepare recorded in config.mvc.
        Assert.Equal("0.5", Ui.Invoke(Function() trip.tb_num.Text))
        Ui.Invoke(Sub()
                      trip.tb_description.Text = "Visit"
                      trip.cb_vendor.SelectedIndex = 0
                      trip.NumericUpDown1.Value = 200
                      trip.TabControl1.SelectedIndex = 1
                  End Sub)
        ' With distance 200 and rate 0.5, the saved trip costs 100, stored as 100.0000. Its
        ' odometer is 20000 + 200 = 20200, and vendor index 0 is stored as Business.
        Ui.Click(trip.Button1)
        Pocket.Close(trip.MenuItem1, trip)
        Assert.Equal({"Visit"}, Pocket.Rows(main))
        Pocket.Quit(main, program)
        Assert.Equal({"20200"}, Pocket.Sql(db, "SELECT Odometer FROM tbl_Entry WHERE Type='1' AND Vendor='Business' AND Amount='100.0000'"))
    End Sub

    <Fact>
    Public Sub OtherExpenseEntryIsSaved()
        Dim db As String = Pocket.Prepare("expense", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem12)
        Ui.Nag()
        Dim expense = Ui.WaitFor(Of frm_NewExpense)()
        Ui.Invoke(Sub()
                      ' Description index 1 is Car wash, and other expenses are type 3 with the
                      ' amount stored as typed.
                      expense.cb_description.SelectedIndex = 1
                      expense.tb_amount.Text = "12"
                  End Sub)
        Pocket.Close(expense.MenuItem1, expense)
        Assert.Equal({"Car wash"}, Pocket.Rows(main))
        Pocket.Quit(main, program)
        Assert.Equal({"12"}, Pocket.Sql(db, "SELECT Amount FROM tbl_Entry WHERE Type='3'"))
    End Sub

    <Fact>
    Public Sub EditEntryLoadsTheSelectedEntryAndSavesItBack()
        Dim db As String = Pocket.Prepare("edit-entry", "Car")
        ' Three entries of different types are seeded with ids 0 to 2, all dated today, and they
        ' are listed in that order. Items(0) is fuel, Items(1) the trip and Items(2) the repair.
        Pocket.Entry(db, 0, "4", Today, 20500, "", "45", "Shell", "30", "1.5")
        Pocket.Entry(db, 1, "1", Today, 20600, "Visit", "50", "Business", "0.5", "100")
        Pocket.Entry(db, 2, "2", Today, 20400, "Tune up", "50")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        ' Edit with nothing selected only shows a message asking for a selection, and no form
        ' opens.
        Ui.Click(main.MenuItem42)
        Assert.Contains("select", Pocket.Answer("OK"))
        Ui.Invoke(Sub() main.ListView1.Items(0).Selected = True)
        Ui.Click(main.MenuItem42)
        Dim fuel = Ui.WaitFor(Of frm_NewFuel)()
        Assert.Equal({"Shell", "30"}, Ui.Invoke(Function() {CStr(fuel.cb_vendor.SelectedItem), fuel.tb_num.Text}))
        Ui.Invoke(Sub() fuel.tb_totalcost.Text = "46")
        Pocket.Close(fuel.MenuItem1, fuel)
        Ui.Invoke(Sub() main.ListView1.Items(1).Selected = True)
        Ui.Click(main.MenuItem42)
        Dim trip = Ui.WaitFor(Of frm_NewTrip)()
        Assert.Equal({"Visit", "Business"}, Ui.Invoke(Function() {trip.tb_description.Text, CStr(trip.cb_vendor.SelectedItem)}))
        Pocket.Close(trip.MenuItem1, trip)
        Ui.Invoke(Sub() main.ListView1.Items(2).Selected = True)
        Ui.Click(main.MenuItem42)
        Dim repair = Ui.WaitFor(Of frm_NewRepair)()
        Assert.Equal({"Tune up", "50"}, Ui.Invoke(Function() {CStr(repair.cb_description.SelectedItem), repair.tb_amount.Text}))
        Ui.Invoke(Sub() repair.tb_amount.Text = "75")
        Pocket.Close(repair.MenuItem1, repair)
        Pocket.Quit(main, program)
        ' Each edit wrote back to its own row and kept its odometer. Only the fuel total (45 to
        ' 46) and the repair amount (50 to 75) changed, and the unchanged trip stays at 50.
        Assert.Equal({"20500 46", "20600 50", "20400 75"}, Pocket.Sql(db, "SELECT Odometer || ' ' || Amount FROM tbl_Entry"))
    End Sub

    <Fact>
    Public Sub EditEntryWhoseVendorIsNoLongerListedOpens()
        Dim db As String = Pocket.Prepare("edit-unlisted", "Car")
        ' Esso is not among the fuel form's vendors. The form must still open and load the
        ' quantity 30; it is left through MenuItem2 with no database check.
        Pocket.Entry(db, 0, "4", Today, 20500, "", "45", "Esso", "30", "1.5")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Invoke(Sub() main.ListView1.Items(0).Selected = True)
        Ui.Click(main.MenuItem42)
        Dim fuel = Ui.WaitFor(Of frm_NewFuel)()
        Assert.Equal("30", Ui.Invoke(Function() fuel.tb_num.Text))
        Pocket.Close(fuel.MenuItem2, fuel)
        Pocket.Quit(main, program)
    End Sub

    <Fact>
    Public Sub DeleteEntryRecomputesTheOdometer()
        Dim db As String = Pocket.Prepare("delete-entry", "Car")
        ' Two repairs at 20000 and 21000 are seeded. Deleting the later one, list item 1, after
        ' answering Yes must leave the vehicle's odometer at the remaining 20000.
        Pocket.Entry(db, 0, "2", Today, 20000, "Tune up")
        Pocket.Entry(db, 1, "2", Today, 21000, "Rotate tires")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Invoke(Sub() main.ListView1.Items(1).Selected = True)
        Ui.Click(main.MenuItem44)
        Assert.Contains("delete", Pocket.Answer("Yes"))
        Assert.Equal({"Tune up"}, Pocket.Rows(main))
        Pocket.Quit(main, program)
        Assert.Equal({"20000"}, Pocket.Sql(db, "SELECT Current_Odometer FROM tbl_Vehicles"))
    End Sub
End Class
