''' <summary>
''' Covers adding, editing and deleting vehicles, and how many vehicles and entries are listed.
''' Pocket.Entry always files entries under Car, so renaming or deleting Car must carry those
''' entries along.
''' </summary>
Public Class VehicleTests
    <Fact>
    Public Sub NewVehicleIsAddedAndSelected()
        Dim db As String = Pocket.Prepare("vehicle")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        ' With no vehicles, starting a fuel entry is refused with a 'no vehicles' message.
        Ui.Click(main.MenuItem9)
        Assert.Contains("no vehicles", Pocket.Answer("OK"))
        Ui.Click(main.MenuItem7)
        Ui.Nag()
        Dim vehicle = Ui.WaitFor(Of frm_NewVehicle)()
        ' Saving the empty form is refused with a message containing 'empty'.
        Ui.Click(vehicle.MenuItem1)
        Assert.Contains("empty", Pocket.Answer("OK"))
        Ui.Invoke(Sub()
                      vehicle.rb_truck.Checked = True
                      vehicle.tb_name.Text = "Lorry"
                      vehicle.tb_tank.Text = "80"
                  End Sub)
        Pocket.Close(vehicle.MenuItem1, vehicle)
        Assert.Equal({"Lorry"}, Pocket.Vehicles(main))
        Pocket.Quit(main, program)
        ' The truck option is saved as Truck, and the new vehicle's odometer is 20000 although the
        ' test never sets one.
        Assert.Equal({"Truck"}, Pocket.Sql(db, "SELECT Vehicle_Type FROM tbl_Vehicles WHERE Name='Lorry' AND Tank='80' AND Current_Odometer='20000'"))
    End Sub

    <Fact>
    Public Sub EditVehicleRenamesItAndItsEntries()
        Dim db As String = Pocket.Prepare("edit-vehicle", "Car")
        Pocket.Entry(db, 0, "2", Today, 20000, "Tune up")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem4)
        Dim vehicle = Ui.WaitFor(Of frm_NewVehicle)()
        ' The edit form loads the active vehicle: Car with tank 60, as Prepare made it.
        Assert.Equal({"Car", "60"}, Ui.Invoke(Function() {vehicle.tb_name.Text, vehicle.tb_tank.Text}))
        Ui.Invoke(Sub() vehicle.tb_name.Text = "Auto")
        Pocket.Close(vehicle.MenuItem1, vehicle)
        Assert.Equal({"Auto"}, Pocket.Vehicles(main))
        Assert.Equal({"Tune up"}, Pocket.Rows(main))
        Pocket.Quit(main, program)
        ' Renaming also updates Vehicle_Name on the vehicle's entries, so the repair is still
        ' listed under Auto.
        Assert.Equal({"Auto"}, Pocket.Sql(db, "SELECT Vehicle_Name FROM tbl_Entry"))
    End Sub

    <Fact>
    Public Sub DeleteVehicleRemovesItAndItsEntries()
        Dim db As String = Pocket.Prepare("delete-vehicle", "Car", "Van")
        Pocket.Entry(db, 0, "2", Today, 20000, "Tune up")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        ' Car, the first vehicle, is active. After the Yes answer it is deleted together with the
        ' one entry seeded for it.
        Ui.Click(main.MenuItem45)
        Assert.Contains("delete", Pocket.Answer("Yes"))
        Assert.Equal({"Van"}, Pocket.Vehicles(main))
        Pocket.Quit(main, program)
        Assert.Equal({"Van"}, Pocket.Sql(db, "SELECT Name FROM tbl_Vehicles"))
        Assert.Empty(Pocket.Sql(db, "SELECT ID FROM tbl_Entry"))
    End Sub

    <Fact>
    Public Sub TrialListsTwoVehiclesAndThreeEntries()
        Dim db As String = Pocket.Prepare("trial", "Car", "Van", "Bike")
        For i As Integer = 0 To 4
            Pocket.Entry(db, i, "2", Today, 20000 + i, "Tune up")
        Next
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        ' Three vehicles and five entries are stored, but only two vehicles and three entries are
        ' listed.
        Assert.Equal({"Car", "Van"}, Pocket.Vehicles(main))
        Assert.Equal(3, Pocket.Rows(main).Length)
        Pocket.Quit(main, program)
    End Sub
End Class
