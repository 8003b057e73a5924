Imports System.IO
Imports System.Xml.Linq
Imports System.Data.SQLite

''' <summary>The main window's print, print preview, export and import of an older database.</summary>
Public Class EntryReportTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test and disposes it afterwards, so
    ''' Logbook.Quit runs after every test here, whether its assertions passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Logbook.Quit()
    End Sub

    ''' <summary>
    ''' Gives one string array per list row, holding the texts of subitems 0 to 3 (date,
    ''' description, odometer, amount), so a row can be compared whole with an exported row.
    ''' </summary>
    Private Shared Function Listed(ByVal main As frm_Main) As String()()
        Return Ui.Invoke(Function() main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) Enumerable.Range(0, 4).Select(Function(c) i.SubItems(c).Text).ToArray()).ToArray())
    End Function

    <Fact>
    Public Sub EntryListPrintsItsListedRowsAndPreviews()
        Dim main As frm_Main = Logbook.Open("mva-print-list")
        ' The time before the click is handed to Logbook.Printed below, so that it can pick the
        ' output of this print from older files.
        Dim since As Date = Now
        Ui.Click(main.ToolStripMenuItem1)
        Ui.Nag()
        Logbook.PrintDialogOK()
        ' The pdftotext tool with -layout keeps the page's column layout, and "-" as the output
        ' file sends the text to standard output, which becomes the string searched below.
        Dim text As String = Logbook.Tool("pdftotext", "-layout """ & Logbook.Printed(since) & """ -")
        ' The trial prints the three listed entries (of nine); dates sit beside an icon in a narrow column, cut as on screen.
        Assert.Equal(3, Listed(main).Length)
        ' Only the odometer and amount cells (columns 2 and 3) are taken from the list, because
        ' the narrow date column is cut; descriptions are checked through fixed fragments such as
        ' "(Shell)" and "Car wash".
        For Each cell As String In Listed(main).SelectMany(Function(r) r.Skip(2)).Concat({"Date", "Amount", "(Shell)", "Car wash", "Tune up (Garage)", "Fuel Entry"})
            Assert.Contains(cell, text)
        Next
        ' "Business" belongs to one of the entries that are not listed, so finding it would mean
        ' the print took rows outside the three listed.
        Assert.DoesNotContain("Business", text)

        Ui.Click(main.ToolStripMenuItem2)
        Ui.Nag()
        Dim pages As Bitmap() = Logbook.PreviewPages(Ui.WaitFor(Of PrintPreviewDialog)())
        Assert.Equal(1, pages.Length)
        ' The preview must be a single page with more than 200 pixels that Logbook.Dark accepts as
        ' ink; a blank page stays under that count.
        Assert.True(Logbook.Ink(pages(0), AddressOf Logbook.Dark) > 200, "the preview page is empty")
    End Sub

    <Fact>
    Public Sub ExportWritesTheListedEntriesToAnXmlSpreadsheet()
        Dim main As frm_Main = Logbook.Open("mva-export")
        Dim xml As String = Path.Combine(Path.GetTempPath(), "mva-export.xml")
        ' Deleting the file first means XDocument.Load can only succeed on a file written by this
        ' export.
        File.Delete(xml)
        Ui.Click(main.ToolStripMenuItem3)
        Ui.Nag()
        Ui.ChooseFile(xml)
        Ui.Nag()
        Ui.Answer("OK") ' this machine has no program to show the file
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim doc As XDocument = XDocument.Load(xml)
        ' The Created value is parsed with its trailing Z and is both assumed and kept as UTC, so
        ' the difference from Date.UtcNow does not depend on the machine's time zone.
        Dim created As Date = Date.ParseExact(doc.Descendants(CType("urn:schemas-microsoft-com:office:office", XNamespace) + "Created").Single().Value, "yyyy-MM-dd'T'HH:mm:ss'Z'", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal Or Globalization.DateTimeStyles.AdjustToUniversal)
        Assert.InRange(Date.UtcNow - created, TimeSpan.Zero, TimeSpan.FromMinutes(1)) ' the time of the export, in UTC
        ' The first two Row elements of the first worksheet come before the column headers, so
        ' after Skip(2), rows(0) is the header row and rows(1) onwards are entries.
        Dim rows As XElement() = doc.Descendants(ss + "Worksheet").First().Descendants(ss + "Row").Skip(2).ToArray()
        ' Each row becomes the texts of its Cell/Data elements in order, giving a grid shaped like
        ' the Listed result.
        Dim cells As String()() = rows.Select(Function(r) r.Elements(ss + "Cell").Select(Function(c) c.Element(ss + "Data").Value).ToArray()).ToArray()
        Assert.Equal({"Date", "Description", "Odometer", "Amount"}, cells(0))
        ' Odometers are numbers in the file; the list shows them grouped.
        Assert.Equal(Listed(main), cells.Skip(1).Select(Function(r) {r(0), r(1), FormatNumber(r(2), 0), r(3)}).ToArray())
        ' rows(3) is the third data row. XElement.Value joins every text below the last cell, so a
        ' comment element inside that cell counts toward the match.
        Assert.Contains("new plugs", rows(3).Elements(ss + "Cell").Last().Value) ' notes: a comment on the amount
    End Sub

    <Fact>
    Public Sub ImportBringsAnOlderDatabaseWithItsDates()
        Dim main As frm_Main = Logbook.Open("mva-import")
        Dim dat As String = Path.Combine(Path.GetTempPath(), "mva-import-old.dat")
        ' The target is the .dat path with its extension changed, e.g. mva-import-old.dat becomes
        ' mva-import-old.mva in the temp folder.
        Dim mva As String = Path.ChangeExtension(dat, "mva")
        File.Delete(dat)
        ' A file already at the target path makes the import ask whether to overwrite it, which is
        ' answered "Yes" below.
        File.WriteAllText(mva, "an earlier import")
        ' SQLite creates the .dat file on open, because it was deleted above.
        Using cn As New SQLiteConnection("Data Source=" & dat)
            cn.Open()
            ' The columns the import reads by index; C1, C4... are ones it skips. Dates are OLE automation days.
            Logbook.Sql(cn, "CREATE TABLE Vehicle(ID, C1, Name, Notes, C4, C5, License, VIN, Dealer, DealerPhone, Address, Policy, Agent, AgentPhone, Coverage, Expiration, Odometer, Year, Picture)")
            Logbook.Sql(cn, "CREATE TABLE Entry(ID, C1, Name, Notes, C4, C5, Date, Odometer, Vehicle, Type, Vendor, Costs, Custom1, Custom2)")
            Logbook.Sql(cn, "CREATE TABLE Keyword(ID, C1, Name, Type)")
            Logbook.Sql(cn, "CREATE TABLE Notification(ID, C1, Name, C3, C4, Date, Odometer, Vehicle)")
            Logbook.Sql(cn, "INSERT INTO Vehicle VALUES(2, 0, 'Red Bike', '', '', '', 'XY-9', '', '', '', '', '', '', '', '', NULL, '8000', '2018', '')") ' not stored in ID order
            ' The value for @p0 is an OLE automation date, a Double counting days since 30
            ' December 1899; 30 June 2025 must come out as "2025-06-30".
            Logbook.Sql(cn, "INSERT INTO Vehicle VALUES(1, 0, 'Old Van', 'van notes', '', '', 'AB-123', 'VIN9', 'Dealer X', '555-1', 'Main St', 'P-77', 'Agent A', '555-2', 'full', @p0, '45000', '2010', '')", New Date(2025, 6, 30).ToOADate())
            ' Source types: 1 fuel, 2 repair, 3 trip, 4 other expense.
            Logbook.Sql(cn, "INSERT INTO Entry VALUES(1, 0, '', 'full tank', '', '', @p0, '45100', 1, 1, 'Shell', 70.5, 47, 1.5)", New Date(2023, 5, 4, 14, 30, 0).ToOADate())
            Logbook.Sql(cn, "INSERT INTO Entry VALUES(2, 0, 'Oil change', '', '', '', @p0, '45200', 1, 2, 'Garage', 80, '', '')", New Date(2023, 6, 5).ToOADate())
            Logbook.Sql(cn, "INSERT INTO Entry VALUES(3, 0, 'Business', '', '', '', @p0, '8100', 2, 3, '', 12, 30, 0.4)", New Date(2023, 7, 6).ToOADate())
            ' A NULL date must import as an empty Date column, as the fourth expected entry row
            ' shows.
            Logbook.Sql(cn, "INSERT INTO Entry VALUES(4, 0, 'Parking', '', '', '', NULL, '8150', 2, 4, '', 3, '', '')")
            Logbook.Sql(cn, "INSERT INTO Keyword VALUES(5, 0, 'Car wash', 4)")
            Logbook.Sql(cn, "INSERT INTO Notification VALUES(3, 0, 'Inspection', '', '', @p0, '50000', 2)", New Date(2026, 1, 15).ToOADate())
            Logbook.Sql(cn, "INSERT INTO Notification VALUES(4, 0, 'Oil check', '', '', NULL, '46000', 1)")
        End Using
        Ui.Click(main.ImportDBToolStripMenuItem1)
        Ui.Nag()
        Ui.ChooseFile(dat)
        Assert.Contains(mva, Ui.Answer("Yes")) ' overwrite the earlier one
        Assert.Contains(mva, Ui.Answer("OK"))
        ' Each result row is joined with "|"; DBNull converts to an empty string, so NULL columns
        ' appear as empty fields between the bars.
        Dim rows As Func(Of String, String()) = Function(sql) Logbook.Rows(mva, sql).Select(Function(r) String.Join("|", r)).ToArray()
        ' Red Bike comes first, matching the order the rows were stored in rather than their IDs,
        ' and its NULL expiration comes out empty.
        Assert.Equal({"Passenger Vehicle|Red Bike|2018|8000|XY-9||||", "Passenger Vehicle|Old Van|2010|45000|AB-123|VIN9|2025-06-30|Dealer X|van notes"},
                     rows("SELECT Vehicle_Type, Name, Year, Current_Odometer, License_plate, V_ID, Expiration_date, Dealer_name, Notes FROM tbl_Vehicles"))
        ' Types become this program's codes (4 fuel, 2 repair, 1 trip, 3 other); entries keep their vehicle.
        Assert.Equal({"1||full tank|2023-05-04|45100|Old Van|4|Shell|70.5|47|1.5", "2|Oil change||2023-06-05|45200|Old Van|2|Garage|80||",
                      "3|Business||2023-07-06|8100|Red Bike|1||12|30|0.4", "4|Parking|||8150|Red Bike|3||3||"}, rows("SELECT * FROM tbl_Entry"))
        Assert.Equal({"5|Car wash|4"}, rows("SELECT * FROM tbl_Keyword"))
        Assert.Equal({"3|Inspection|2026-01-15|50000|Red Bike", "4|Oil check||46000|Old Van"}, rows("SELECT * FROM tbl_Reminders"))
    End Sub

    <Fact>
    Public Sub ImportLeavesAnExistingDatabaseWhenNoOtherPathIsChosen()
        Dim main As frm_Main = Logbook.Open("mva-import-cancel")
        Dim dat As String = Path.Combine(Path.GetTempPath(), "mva-import-kept.dat")
        Dim mva As String = Path.ChangeExtension(dat, "mva")
        ' The .dat file only needs to exist so it can be chosen; it stays empty because the import
        ' is cancelled before anything is read from it.
        File.WriteAllText(dat, "")
        File.Delete(mva)
        ' A small but valid SQLite database at the .mva path holds a Kept table, so any write by
        ' the import would change its bytes.
        Using cn As New SQLiteConnection("Data Source=" & mva)
            cn.Open()
            Logbook.Sql(cn, "CREATE TABLE Kept(x)")
        End Using
        ' A byte snapshot taken before the import, compared with the file once the cancelled
        ' import has ended.
        Dim before As Byte() = File.ReadAllBytes(mva)
        Ui.Click(main.ImportDBToolStripMenuItem1)
        Ui.Nag()
        Ui.ChooseFile(dat)
        Ui.Answer("No") ' select a new path, then cancel that
        ' The save dialog is found by the name of its form type, since it has no form class of its
        ' own in the program.
        Dim save As Form = Ui.WaitForm(Function(f) f.GetType().Name = "DialogForm", "save dialog")
        Ui.Click(Ui.Invoke(Function() Ui.Descendants(save).OfType(Of Button)().First(Function(b) b.Text = "Cancel")))
        ' The comparison waits until the cancelled save dialog is hidden, so it checks the file
        ' after the program has reacted to the cancel.
        Logbook.WaitUntil(Function() Not save.Visible)
        Assert.Equal(before, Ui.Invoke(Function() File.ReadAllBytes(mva))) ' read once the import has ended
    End Sub
End Class
