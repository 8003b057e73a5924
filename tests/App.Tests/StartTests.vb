Imports System.IO
Imports System.Data.SQLite
Imports System.Threading.Tasks

''' <summary>A first run as a new user makes it, and direct looks into the files the program writes.</summary>
Public Module FirstRun
    Public Function TempDb(ByVal name As String) As String
        Dim db As String = Path.Combine(Path.GetTempPath(), name)
        File.Delete(db)
        Return db
    End Function

    ''' <summary>Starts with no config.mvc and creates db through frm_Startup; returns once frm_Startup has closed.</summary>
    Public Function Create(ByVal db As String) As Task
        File.Delete(db)
        File.Delete(Desktop.ConfigFile)
        Dim program As Task = Desktop.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        Ui.ChooseFile(db)
        Gone(startup)
        Return program
    End Function

    ''' <summary>Waits until the window has closed (frm_Main already counts as shown while it loads).</summary>
    Public Sub Gone(ByVal f As Form)
        Until(Function() Not f.Visible, f.Name & " stayed open.")
    End Sub

    ''' <summary>Waits until the condition, checked on the window thread, holds.</summary>
    Public Sub Until(ByVal condition As Func(Of Boolean), ByVal failure As String)
        Dim limit As Date = Now.AddMilliseconds(Ui.Patience)
        Do Until Ui.Invoke(condition)
            If Now > limit Then Throw New TimeoutException(failure)
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Closes the main window once no dialog is left open over it, and waits for the program to end.</summary>
    Public Sub Quit(ByVal program As Task)
        Dim main As frm_Main = Ui.WaitFor(Of frm_Main)()
        Until(Function() Application.OpenForms.Cast(Of Form)().All(Function(f) f Is main OrElse TypeOf f Is SplashScreen OrElse Not f.Visible), "A dialog stayed open over frm_Main.")
        Ui.Invoke(Sub() main.Close())
        Ui.Finish(program)
    End Sub

    ''' <summary>Runs sql on a database file (with the program's password unless a connection string is given); values bind to @a, @b, ...</summary>
    Public Function Sql(ByVal db As String, ByVal query As String, ByVal ParamArray values() As Object) As Object
        Using c As New SQLiteConnection(If(db.StartsWith("Data Source="), db, "Data Source=" & db & ";Password=" & Config.CNpwInformation))
            c.Open()
            Using cmd As New SQLiteCommand(query, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@" & ChrW(AscW("a"c) + i), values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Recorded() As String
        Return CStr(Sql(Desktop.ConfigFile, "SELECT DBPath FROM tbl_Config"))
    End Function

    Public Function MainCombo() As String
        Dim main As frm_Main = Ui.WaitFor(Of frm_Main)()
        Return Ui.Invoke(Function() String.Join("|", main.ToolStripComboBox1.Items.Cast(Of Object)()))
    End Function
End Module

Public Class StartTests
    <Fact>
    Public Sub FirstRunCreatesEncryptedDatabaseWithKeywordsAndSecondRunReopensIt()
        Dim db As String = FirstRun.TempDb("mva-start-test.mva")
        File.Delete(Desktop.ConfigFile)
        Dim program = Desktop.Start()
        Dim splash = Ui.WaitFor(Of SplashScreen)()
        Assert.StartsWith("Version ", Ui.Invoke(Function() splash.lb_version.Text))
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        Ui.ChooseFile(db)
        FirstRun.Gone(startup)
        FirstRun.Quit(program)
        Assert.Equal(db, FirstRun.Recorded())
        Assert.Equal("1:2,2:6,3:11,4:11", FirstRun.Sql(db, "SELECT group_concat(n) FROM (SELECT Type || ':' || COUNT(*) AS n FROM tbl_Keyword GROUP BY Type ORDER BY Type)"))
        Assert.Equal("General Service|MOL", FirstRun.Sql(db, "SELECT group_concat(Name, '|') FROM tbl_Keyword WHERE ID IN (0, 29)"))
        For Each wrong As String In New String() {"", ";Password=wrong"}
            Dim ex = Assert.ThrowsAny(Of Exception)(Function() FirstRun.Sql("Data Source=" & db & wrong, "SELECT COUNT(*) FROM tbl_Keyword"))
            Assert.Contains("file is not a database", ex.Message)
        Next

        program = Desktop.Start()
        Assert.Contains("configure", Ui.Answer("OK"))
        FirstRun.Quit(program)
        Assert.Equal(db, Config.filepath)
    End Sub

    ''' <summary>Cancel on a first run exits; the next start asks again, and a database opened there is recorded.</summary>
    <Fact>
    Public Sub StartupDialogComesBackAfterCancelAndForAMissingDatabaseAndOpensAnExistingOne()
        Dim kept As String = FirstRun.TempDb("mva-start-kept.mva")
        Dim gone As String = FirstRun.TempDb("mva-start-gone.mva")
        File.Delete(Desktop.ConfigFile)
        Dim program = Desktop.Start()
        Dim startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button2)
        Ui.Finish(program)

        program = Desktop.Start()
        startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        Ui.ChooseFile(gone)
        FirstRun.Gone(startup)
        FirstRun.Quit(program)
        File.Move(gone, kept)

        program = Desktop.Start()
        startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Invoke(Sub() startup.RadioButton2.Checked = True)
        Ui.Click(startup.Button1)
        Ui.ChooseFile(kept)
        Assert.Contains("configure", Ui.Answer("OK"))
        FirstRun.Quit(program)
        Assert.Equal(kept, FirstRun.Recorded())
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndExitEndsTheProgram()
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-start-about.mva"))
        Dim main = Ui.WaitFor(Of frm_Main)()
        Ui.Click(main.AboutToolStripMenuItem)
        Dim about = Ui.WaitFor(Of frm_about)()
        Assert.Equal("Version " & GetType(frm_about).Assembly.GetName().Version.ToString(), Ui.Invoke(Function() about.lb_version.Text))
        Ui.Click(about.OK_Button)
        Ui.Click(main.ExitToolStripMenuItem)
        Ui.Finish(program)
    End Sub
End Class
