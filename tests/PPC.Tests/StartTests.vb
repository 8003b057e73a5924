''' <summary>
''' Exercises the first start through frm_Startup: creating a new database, overwriting an existing
''' file, opening an existing one, and dismissing the window. Tests remove config.mvc so the program
''' treats the start as its first. They then check what config.mvc and the database hold after
''' quitting.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstRunCreatesDatabaseBesideProgramAndNextStartReopensIt()
        Dim db As String = Pocket.NewDb("start")
        Dim program = Pocket.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        ' With the default choice, Button1 creates a new database at the chosen path, seeded with
        ' 30 keywords.
        Ui.Click(startup.Button1)
        Pocket.ChooseFile(db)
        Pocket.Quit(Pocket.Main(), program)
        Assert.Equal(db, Pocket.Sql(Pocket.ConfigFile, "SELECT DBPath FROM tbl_Config").Single())
        Assert.Equal("30", Pocket.Sql(db, "SELECT COUNT(*) FROM tbl_Keyword").Single())

        ' Clearing Config.filepath makes the second start find the database only through
        ' config.mvc.
        Config.filepath = ""
        program = Pocket.Start()
        Assert.Contains("configure", Pocket.Answer("OK"))
        Pocket.Quit(Pocket.Main(), program)
        Assert.Equal(db, Config.filepath)
    End Sub

    <Fact>
    Public Sub FirstRunCreatesDatabaseOverAnExistingFile()
        Dim db As String = Pocket.Prepare("replace", "Van")
        IO.File.Delete(Pocket.ConfigFile)
        Dim program = Pocket.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        ' Choosing the file Prepare made brings a message that it exists. The file is then
        ' replaced by a new database with the 30 keywords and no vehicles.
        Ui.ChooseFile(db)
        Assert.Contains("exists", Pocket.Answer("OK"))
        Dim main = Pocket.Main()
        Assert.Empty(Pocket.Vehicles(main))
        Pocket.Quit(main, program)
        Assert.Equal("30", Pocket.Sql(db, "SELECT COUNT(*) FROM tbl_Keyword").Single())
    End Sub

    <Fact>
    Public Sub FirstRunOpensExistingDatabase()
        Dim db As String = Pocket.Prepare("existing", "Van")
        IO.File.Delete(Pocket.ConfigFile)
        Dim program = Pocket.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        ' RadioButton2 switches Button1 to opening an existing database, which keeps its Van
        ' vehicle and is recorded in config.mvc.
        Ui.Invoke(Sub() startup.RadioButton2.Checked = True)
        Ui.Click(startup.Button1)
        Pocket.ChooseFile(db)
        Assert.Contains("configure", Pocket.Answer("OK"))
        Dim main = Pocket.Main()
        Assert.Equal({"Van"}, Pocket.Vehicles(main))
        Pocket.Quit(main, program)
        Assert.Equal(db, Pocket.Sql(Pocket.ConfigFile, "SELECT DBPath FROM tbl_Config").Single())
    End Sub

    <Fact>
    Public Sub ConfigWithoutRecordedDatabaseAsksAgain()
        IO.File.Delete(Pocket.ConfigFile)
        Config.filepath = ""
        ' Both runs close frm_Startup without choosing, and each must still reach the main window
        ' and quit.
        For Each run In {"first run", "no database recorded"}
            Dim program = Pocket.Start()
            Dim startup = Ui.WaitFor(Of frm_Startup)()
            Ui.Invoke(Sub() startup.Close())
            Pocket.Quit(Pocket.Main(), program)
        Next
    End Sub
End Class
