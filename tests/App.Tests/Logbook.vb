Imports System.IO
Imports System.Data.SQLite
Imports System.Threading.Tasks

''' <summary>
''' A database with one vehicle and entries of each type (1 trip, 2 repair, 3 other, 4 fuel), made
''' through the program's first start and then opened by its second start, as the report tests need.
''' </summary>
Public Module Logbook
    Public Const Car As String = "Blue Car"
    Public Program As Task

    ''' <summary>Closes what is still open, last window first, and waits for the program to end.</summary>
    Public Sub Quit()
        If Program Is Nothing OrElse Program.IsCompleted Then Return
        Dim until As Date = Now.AddMilliseconds(Ui.Patience), top As Form
        Do
            top = Ui.Invoke(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible))
            If top Is Nothing OrElse TypeOf top Is frm_Main OrElse Now > until Then Exit Do
            Ui.Invoke(Sub() top.Close())
            Threading.Thread.Sleep(200)
        Loop
        ' Queued, not awaited: once the main window closes the window thread answers no more calls.
        If top IsNot Nothing Then Ui.Act(Sub() top.Close())
        Ui.Finish(Program)
    End Sub

    ' ID, Name, Notes, Date, Odometer, Type, Vendor, Amount, Custom1, Custom2
    Public ReadOnly Entries As Object()() = {
        New Object() {1, "", "", "2024-01-10", "12000", "4", "Shell", "60", "40", "1.5"},
        New Object() {2, "Car wash & wax", "", "2024-01-15", "12050", "3", "", "10", "", ""},
        New Object() {3, "Tune up", "new plugs <NGK>", "2024-01-20", "12100", "2", "Garage", "120", "", ""},
        New Object() {4, "Business", "", "2024-01-25", "12200", "1", "", "36", "100", "0.36"},
        New Object() {5, "", "", "2024-02-10", "12400", "4", "BP", "48", "30", "1.6"},
        New Object() {6, "Rotate tires", "", "2024-02-20", "12500", "2", "", "40", "", ""},
        New Object() {7, "Parking", "", "2024-02-25", "12600", "3", "", "5", "", ""},
        New Object() {8, "Personal", "", "2024-03-01", "12700", "1", "", "18", "50", "0.36"},
        New Object() {9, "", "", "2024-03-10", "12850", "4", "Shell", "45", "25", "1.8"}}

    ''' <summary>Starts the program on a new database named name (in the temp folder) holding the
    ''' vehicle and the entries; returns the main window once the vehicle is chosen.</summary>
    Public Function Open(ByVal name As String) As frm_Main
        Dim db As String = Path.Combine(Path.GetTempPath(), name & ".mva")
        File.Delete(db)
        File.Delete(Desktop.ConfigFile)
        Dim program As Task = Desktop.Start()
        Dim startup As frm_Startup = Ui.WaitFor(Of frm_Startup)()
        Ui.Click(startup.Button1)
        Ui.ChooseFile(db)
        Dim first As frm_Main = Ui.WaitFor(Of frm_Main)()
        ' The main window shows while its Load still waits on the startup dialog; a Close then is lost.
        WaitUntil(Function() Not startup.Visible)
        Ui.Invoke(Sub() first.Close())
        Ui.Finish(program)
        Using cn As New SQLiteConnection("Data Source=" & db & ";Password=" & Config.CNpwInformation)
            cn.Open()
            Sql(cn, "INSERT INTO tbl_Vehicles(Vehicle_Type, Name, Year, Current_Odometer, Tank) VALUES('Passenger Vehicle', @p0, '2015', '12850', '50')", Car)
            For Each e As Object() In Entries
                Sql(cn, "INSERT INTO tbl_Entry(ID, Name, Notes, Date, Odometer, Vehicle_Name, Type, Vendor, Amount, Custom1, Custom2) VALUES(@p0, @p1, @p2, @p3, @p4, @p10, @p5, @p6, @p7, @p8, @p9)", e.Concat({Car}).ToArray())
            Next
        End Using
        Logbook.Program = Desktop.Start()
        Ui.Answer("OK") ' units not chosen yet
        Ui.Nag() ' the vehicle is chosen
        Dim main As frm_Main = Ui.WaitFor(Of frm_Main)()
        Logbook.WaitUntil(Function() main.ListView1.Items.Count > 0)
        Return main
    End Function

    ''' <summary>Waits until the window thread sees the condition: what follows a closed notice runs after it is gone.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Now.AddMilliseconds(Ui.Patience)
        Do Until Ui.Invoke(condition) OrElse Now > limit
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Public Sub Sql(ByVal cn As SQLiteConnection, ByVal text As String, ByVal ParamArray values As Object())
        Using cmd As New SQLiteCommand(text, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Where the CUPS PDF printer (cups-pdf, see .ci/run) puts what is printed: PDF in the user's home.</summary>
    Public ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>Accepts the print dialog with the default printer.</summary>
    Public Sub PrintDialogOK()
        Dim d As Form = Ui.WaitForm(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Text = "Print", "print dialog")
        Ui.Click(Ui.Invoke(Function() Ui.Descendants(d).OfType(Of Button)().First(Function(b) b.Text = "OK")))
    End Sub

    ''' <summary>Waits for the first complete PDF printed after since and returns its path.</summary>
    Public Function Printed(ByVal since As Date) As String
        Dim until As Date = Now.AddSeconds(60)
        Do
            Dim f As FileInfo = If(Directory.Exists(PdfFolder), New DirectoryInfo(PdfFolder).GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= since).OrderBy(Function(x) x.LastWriteTime).FirstOrDefault(), Nothing)
            If f IsNot Nothing AndAlso Tool("pdfinfo", """" & f.FullName & """").Contains("Pages:") Then Return f.FullName
            If Now > until Then Throw New TimeoutException("Nothing was printed to " & PdfFolder)
            Threading.Thread.Sleep(250)
        Loop
    End Function

    ''' <summary>Runs a command-line tool (poppler-utils) and returns what it writes.</summary>
    Public Function Tool(ByVal name As String, ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(name, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

    ''' <summary>The pages a print preview drew (Mono's preview control keeps them in page_infos).</summary>
    Public Function PreviewPages(ByVal pv As PrintPreviewDialog) As Bitmap()
        Dim field As Reflection.FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        WaitUntil(Function() field.GetValue(pv.PrintPreviewControl) IsNot Nothing)
        Return Ui.Invoke(Function() CType(field.GetValue(pv.PrintPreviewControl), Printing.PreviewPageInfo()).Select(Function(i) New Bitmap(i.Image)).ToArray())
    End Function

    ''' <summary>Counts the pixels of a picture that match (every second pixel each way).</summary>
    Public Function Ink(ByVal img As Bitmap, ByVal match As Func(Of Color, Boolean)) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To img.Width - 1 Step 2
            For y As Integer = 0 To img.Height - 1 Step 2
                If match(img.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    Public Function Dark(ByVal c As Color) As Boolean
        Return c.A > 128 AndAlso c.GetBrightness() < 0.45
    End Function

    ''' <summary>The chart's bar colour (SteelBlue), as the stand-in chart draws its first series.</summary>
    Public Function Blue(ByVal c As Color) As Boolean
        Return c.A > 128 AndAlso Math.Abs(c.R - 70) < 30 AndAlso Math.Abs(c.G - 130) < 30 AndAlso Math.Abs(c.B - 180) < 30
    End Function

    ''' <summary>Rows of a query on a database of the program, as lists of text.</summary>
    Public Function Rows(ByVal file As String, ByVal text As String) As List(Of String())
        Dim all As New List(Of String())
        Using cn As New SQLiteConnection("Data Source=" & file & ";Password=" & Config.CNpwInformation)
            cn.Open()
            Using cmd As New SQLiteCommand(text, cn), r As SQLiteDataReader = cmd.ExecuteReader()
                While r.Read()
                    all.Add(Enumerable.Range(0, r.FieldCount).Select(Function(i) r(i).ToString()).ToArray())
                End While
            End Using
        End Using
        Return all
    End Function
End Module
