Imports System.IO

Public Class DatabaseTests
    <Fact>
    Public Sub OpenDbShowsTheNagOpensAnotherDatabaseRecordsItAndReloads()
        Dim other As String = FirstRun.TempDb("mva-db-other.mva")
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-db-first.mva"))
        ' Builds the second database by copying the file at Config.filepath. It then adds one
        ' vehicle row, so a switch to that file shows in the main combo.
        File.Copy(Config.filepath, other)
        FirstRun.Sql(other, "INSERT INTO tbl_Vehicles(Vehicle_Type, Name) VALUES(@a, @b)", "Truck", "Blue Van")
        Ui.Click(Ui.WaitFor(Of frm_Main)().ImportDBToolStripMenuItem)
        Ui.Nag()
        Ui.ChooseFile(other)
        Assert.Contains("configure", Ui.Answer("OK"))
        Ui.Nag()
        ' "Blue Van" only exists in the copied file, so seeing it here proves the reload read that
        ' database.
        Assert.Equal("Blue Van", FirstRun.MainCombo())
        FirstRun.Quit(program)
        ' Runs after Quit, so it checks the path the program kept for its next start.
        Assert.Equal(other, FirstRun.Recorded())
    End Sub

    <Fact>
    Public Sub DbInfoShowsTheOpenFileAndItsRowCounts()
        Dim db As String = FirstRun.TempDb("mva-db-info.mva")
        Dim program = FirstRun.Create(db)
        Ui.Click(Ui.WaitFor(Of frm_Main)().DBInfoToolStripMenuItem)
        Ui.Nag()
        Dim info = Ui.WaitFor(Of frm_DBInfo)()
        Dim text As String = Ui.Invoke(Function() info.lb_info.Text)
        ' The size is expected in N0 format, meaning whole bytes with digit grouping for the
        ' current culture. The row counts are those of a freshly created database: no vehicles and
        ' 30 keywords.
        For Each fact As String In New String() {"File: " & db, "Size: " & New FileInfo(db).Length.ToString("N0") & " bytes", "tbl_Vehicles: 0 rows", "tbl_Keyword: 30 rows"}
            Assert.Contains(fact, text)
        Next
        Ui.Click(info.OK_Button)
        FirstRun.Quit(program)
    End Sub
End Class
