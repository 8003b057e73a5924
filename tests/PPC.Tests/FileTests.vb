''' <summary>
''' Covers the File and Tools menus: switching to another database file, reading database details,
''' saving options, the About box and quick statistics. Each test prepares a database with
''' Pocket.Prepare, starts the program and works a dialog until Pocket.Close sees it closed. It then
''' quits before reading config.mvc or the database.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub OpenDbSwitchesToTheChosenDatabase()
        ' The other database holds Van while the active one holds Car, so the vehicle combo shows
        ' which file is open.
        Dim other As String = Pocket.Prepare("open-other", "Van")
        Dim db As String = Pocket.Prepare("open", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Assert.Equal({"Car"}, Pocket.Vehicles(main))
        ' A plain text file is offered first. The program must reject it with a 'not a database'
        ' message and keep Car open.
        Dim broken As String = IO.Path.Combine(IO.Path.GetTempPath(), "mva-ppc-broken.mva")
        IO.File.WriteAllText(broken, "no database")
        Ui.Click(main.MenuItem3)
        Ui.Nag()
        Pocket.ChooseFile(broken)
        Assert.Contains("not a database", Pocket.Answer("OK"))
        Ui.Click(main.MenuItem3)
        Ui.Nag()
        Pocket.ChooseFile(other)
        Assert.Equal({"Van"}, Pocket.Vehicles(main))
        Pocket.Quit(main, program)
        ' Switching databases also rewrites DBPath in config.mvc to the Van file.
        Assert.Equal(other, Pocket.Sql(Pocket.ConfigFile, "SELECT DBPath FROM tbl_Config").Single())
    End Sub

    <Fact>
    Public Sub OpenDbAfterTheStartupWindowWasClosed()
        Dim db As String = Pocket.Prepare("open-first", "Van")
        ' Without config.mvc the program starts with frm_Startup, and closing that without a
        ' choice still leads to the main window.
        IO.File.Delete(Pocket.ConfigFile)
        Dim program = Pocket.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Invoke(Sub() startup.Close())
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem3)
        Ui.Nag()
        Pocket.ChooseFile(db)
        ' Opening a database from the File menu then shows a message containing 'configure' before
        ' Van is listed.
        Assert.Contains("configure", Pocket.Answer("OK"))
        Assert.Equal({"Van"}, Pocket.Vehicles(main))
        Pocket.Quit(main, program)
    End Sub

    <Fact>
    Public Sub DbInfoCountsTheTables()
        Pocket.Prepare("info", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem46)
        Ui.Nag()
        Dim info = Ui.WaitFor(Of frm_DBInfo)()
        Dim text As String = Ui.Invoke(Function() info.lb_info.Text)
        Pocket.Close(info.OK_Button, info)
        Pocket.Quit(main, program)
        ' frm_Startup.createDB seeds 30 keywords, and Prepare added one vehicle.
        Assert.Contains("tbl_Vehicles: 1 rows", text)
        Assert.Contains("tbl_Keyword: 30 rows", text)
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndUsed()
        Dim db As String = Pocket.Prepare("options", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        ' Prepare wrote Distance 1 to config.mvc, which the program reads as Kilometres.
        Assert.Equal("Kilometres", Config.Distance)
        Ui.Click(main.MenuItem35)
        Dim options = Ui.WaitFor(Of Options)()
        Assert.Equal("0.5", Ui.Invoke(Function() options.TextBox1.Text))
        Ui.Invoke(Sub()
                      options.cb_distance.SelectedIndex = 0
                      options.cb_volume.SelectedIndex = 0
                      options.TextBox1.Text = "0.4"
                  End Sub)
        Pocket.Close(options.OK_Button, options)
        Pocket.Quit(main, program)
        Assert.Equal("Miles", Config.Distance)
        Assert.Equal("gal", Config.Volume)
        ' Index 0 in both lists is saved as 0, giving Miles and gal, and the rate is saved as the
        ' text 0.4.
        Assert.Equal({"0", "0", "0.4"}, {"Distance", "Volume", "MileageRate"}.Select(Function(c) Pocket.Sql(Pocket.ConfigFile, "SELECT " & c & " FROM tbl_Config").Single()))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Pocket.Prepare("about", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem39)
        Dim about = Ui.WaitFor(Of frm_about)()
        Assert.StartsWith("Version ", Ui.Invoke(Function() about.lb_version.Text))
        Pocket.Close(about.OK_Button, about)
        Pocket.Quit(main, program)
    End Sub

    <Fact>
    Public Sub QuickStatisticsSumsTheActiveVehicle()
        Dim db As String = Pocket.Prepare("stats", "Car")
        Pocket.Entry(db, 0, "4", Today, 20000, "", "45", "Shell", "30", "1.5")
        Pocket.Entry(db, 1, "4", Today, 20600, "", "45", "Shell", "30", "1.5")
        Pocket.Entry(db, 2, "2", Today, 20300, "Tune up", "100")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem48)
        Ui.Nag()
        Dim stats = Ui.WaitFor(Of frm_QuickStatistics)()
        Dim labels As String() = Ui.Invoke(Function() {stats.Label4.Text, stats.Label6.Text, stats.Label12.Text})
        Pocket.Close(stats.MenuItem1, stats)
        Pocket.Quit(main, program)
        ' Fill-ups at 20000 and 20600 give 600 km and 30 + 30 = 60 litres, so 60 / 600 × 100 =
        ' 10.00 per 100 km. The repair at 20300 adds no fuel.
        Assert.Equal({"600 Kilometres", "60.00 ltr", "10.00 ltr per 100 Kilometres"}, labels)
    End Sub

    <Fact>
    Public Sub QuickStatisticsOfOneFillUpLeaveOnlyPer100Open()
        Dim db As String = Pocket.Prepare("stats-one", "Car")
        Pocket.Entry(db, 0, "4", Today, 20000, "", "45", "Shell", "30", "1.5")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem48)
        Ui.Nag()
        Dim stats = Ui.WaitFor(Of frm_QuickStatistics)()
        Dim labels As String() = Ui.Invoke(Function() {stats.Label6.Text, stats.Label12.Text})
        Pocket.Close(stats.MenuItem1, stats)
        Pocket.Quit(main, program)
        ' A single fill-up gives one odometer reading: the volume still totals 30.00 ltr, but the
        ' per-100 figure reads N/A.
        Assert.Equal({"30.00 ltr", "N/A"}, labels)
    End Sub
End Class
