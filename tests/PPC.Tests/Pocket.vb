Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Data.SQLite

''' <summary>Starts the Pocket PC program in the test, as its own start does, and prepares its files.</summary>
Public Module Pocket
    ''' <summary>config.mvc beside the program file, where the program keeps it.</summary>
    Public ReadOnly ConfigFile As String = Path.Combine(Path.GetDirectoryName(GetType(frm_Main).Assembly.Location), "config.mvc")

    Private running As Task

    Public Function Start() As Task
        running = Ui.Start(Sub() Program.Main())
        Return running
    End Function

    ''' <summary>Waits for the main window once it has been shown (its Load has ended).</summary>
    Public Function Main() As frm_Main
        Dim shown As Reflection.FieldInfo = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CType(Ui.WaitForm(Function(f) TypeOf f Is frm_Main AndAlso CBool(shown.GetValue(f)), "shown frm_Main"), frm_Main)
    End Function

    ''' <summary>Ends the program through File, Exit.</summary>
    Public Sub Quit(ByVal main As frm_Main, ByVal program As Task)
        Ui.Click(main.MenuItem41)
        Ui.Finish(program)
    End Sub

    ''' <summary>Clicks the button or menu item and waits until the window has closed.</summary>
    Public Sub Close(ByVal item As Object, ByVal window As Form)
        Ui.Click(item)
        Gone(window)
    End Sub

    ''' <summary>Answers the next message box, waits until it has closed and returns its message.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = Ui.WaitForm(Function(f) f.GetType().Name = "MessageBoxForm", "message box")
        Dim message As String = Ui.Answer(button)
        Gone(box)
        Return message
    End Function

    ''' <summary>Fills and accepts the next file dialog and waits until it has closed.</summary>
    Public Sub ChooseFile(ByVal file As String)
        Dim dialog As Form = Ui.WaitForm(Function(f) f.GetType().Name = "DialogForm", "file dialog")
        Ui.ChooseFile(file)
        Gone(dialog)
    End Sub

    ''' <summary>
    ''' Waits until the modal window has left its message loop (Modal turns False once ShowDialog returns), so the code
    ''' that opened it has run on when the test reads the result.
    ''' </summary>
    Private Sub Gone(ByVal window As Form)
        Dim until As Date = Now.AddMilliseconds(Ui.Patience)
        Do While Ui.Invoke(Function() (window.Visible OrElse window.Modal) AndAlso Not window.IsDisposed)
            If Now > until Then Throw New TimeoutException(window.GetType().Name & " stayed open; open: " & Ui.OpenFormNames())
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>A fresh temp database path; the file and config.mvc are removed and the settings are those of a new start.</summary>
    Public Function NewDb(ByVal name As String) As String
        Dim db As String = Path.Combine(Path.GetTempPath(), "mva-ppc-" & name & ".mva")
        Dim until As Date = Now.AddMilliseconds(Ui.Patience)
        Do While running IsNot Nothing AndAlso Not running.IsCompleted AndAlso Now < until
            ' A failed test left the program open: close its windows, the front one first.
            Ui.Act(Sub() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)?.Close())
            Thread.Sleep(300)
        Loop
        File.Delete(db)
        File.Delete(ConfigFile)
        Config.filepath = ""
        Config.lastActive_Vehicle = ""
        Return db
    End Function

    ''' <summary>
    ''' A database made by the program's own frm_Startup.createDB, recorded in config.mvc with the options set
    ''' (Kilometres, Litres, rate 0.5), holding the named vehicles (odometer 20000, tank 60).
    ''' </summary>
    Public Function Prepare(ByVal name As String, ByVal ParamArray vehicles() As String) As String
        Dim db As String = NewDb(name)
        Ui.Finish(Ui.Start(Sub()
                               Config.filepath = db
                               Using s As New frm_Startup
                                   s.createDB()
                               End Using
                               Config.filepath = ""
                           End Sub))
        Sql(ConfigFile, "CREATE TABLE tbl_Config(DBPath char(500), Distance float, Volume float, MileageRate char(5))")
        Sql(ConfigFile, "INSERT INTO tbl_Config VALUES(@p0, 1, 2, '0.5')", db)
        For Each v As String In vehicles
            Sql(db, "INSERT INTO tbl_Vehicles VALUES('Passenger Vehicle', @p0, '2005', '20000', '60', '', '', '', '', '', '', '', '2030-01-01', '', '', '', '')", v)
        Next
        Return db
    End Function

    ''' <summary>Adds an entry of vehicle Car; type 1 trip (custom1 rate, custom2 distance), 2 repair, 3 other expense, 4 fuel (custom1 quantity, custom2 unit price).</summary>
    Public Sub Entry(ByVal db As String, ByVal id As Integer, ByVal type As String, ByVal day As Date, ByVal odometer As Integer, ByVal name As String, Optional ByVal amount As String = "10", Optional ByVal vendor As String = "", Optional ByVal custom1 As String = "", Optional ByVal custom2 As String = "")
        Sql(db, "INSERT INTO tbl_Entry VALUES(@p0, @p1, '', @p2, @p3, 'Car', @p4, @p5, @p6, @p7, @p8)", id, name, day.ToString("yyyy-MM-dd"), odometer.ToString(), type, vendor, amount, custom1, custom2)
    End Sub

    ''' <summary>Runs SQL (values as @p0, @p1...) on the database or config.mvc and returns the first column of every row.</summary>
    Public Function Sql(ByVal file As String, ByVal text As String, ByVal ParamArray values() As Object) As List(Of String)
        Dim rows As New List(Of String)
        Using c As New SQLiteConnection("Data Source=" & file & ";Password=" & Config.CNpwInformation)
            c.Open()
            Using cmd As New SQLiteCommand(text, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Using r As SQLiteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        rows.Add(r(0).ToString())
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>The description column of the main list.</summary>
    Public Function Rows(ByVal main As frm_Main) As String()
        Return Ui.Invoke(Function() main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
    End Function

    ''' <summary>The vehicles in the main combo.</summary>
    Public Function Vehicles(ByVal main As frm_Main) As String()
        Return Ui.Invoke(Function() main.ToolStripComboBox1.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray())
    End Function
End Module
