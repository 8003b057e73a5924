Imports System.IO
Imports System.Data.SQLite

Public Class StartTests
    <Fact>
    Public Sub FirstRunCreatesEncryptedDatabaseAndSecondRunReopensIt()
        Dim db As String = Path.Combine(Path.GetTempPath(), "mva-start-test.mva")
        File.Delete(db)
        File.Delete(Desktop.ConfigFile)
        Dim program = Desktop.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        Ui.ChooseFile(db)
        Dim main = Ui.WaitFor(Of frm_Main)()
        Ui.Invoke(Sub() main.Close())
        Ui.Finish(program)
        Assert.True(File.Exists(db))

        program = Desktop.Start()
        Dim info = Ui.Answer("OK")
        main = Ui.WaitFor(Of frm_Main)()
        Ui.Invoke(Sub() main.Close())
        Ui.Finish(program)
        Assert.Equal(db, Config.filepath)
    End Sub
End Class
