Imports System.IO
Imports System.Threading.Tasks
Imports SoftwareFX.ChartFX.Lite

''' <summary>
''' Each test builds its own logbook database through Logbook.Open; Dispose closes leftover windows
''' after every test, whether it passed or failed.
''' </summary>
Public Class StatisticsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Logbook.Quit()
    End Sub

    ''' <summary>The chart's values, as "1.5 1.6".</summary>
    Private Shared Function Points(ByVal c As Chart) As String
        ' Reads series 0 by rising index until the chart throws ArgumentOutOfRangeException, which
        ' marks the end of the data, so an empty chart yields an empty string; invariant culture
        ' keeps 1.5 from turning into 1,5.
        Return Ui.Invoke(Function()
                             Dim all As New List(Of Double)
                             Try
                                 Do
                                     all.Add(c.Value(0, all.Count))
                                 Loop
                             Catch ex As ArgumentOutOfRangeException
                             End Try
                             Return String.Join(" ", all.Select(Function(x) x.ToString(Globalization.CultureInfo.InvariantCulture)))
                         End Function)
    End Function

    ''' <summary>
    ''' Statistics needs a vehicle with entries, so a database from Logbook.Open comes first; the
    ''' second Nag is for the chart kind chosen on load.
    ''' </summary>
    Private Shared Function OpenStatistics(ByVal name As String) As frm_Statistics
        Dim main As frm_Main = Logbook.Open(name)
        Ui.Click(main.StatisticsToolStripMenuItem)
        Ui.Nag()
        Ui.Nag() ' the first chart kind is chosen on load
        Return Ui.WaitFor(Of frm_Statistics)()
    End Function

    Private Shared Function C(ByVal v As Decimal) As String
        Return String.Format("{0:C}", v)
    End Function

    <Fact>
    Public Sub EachChartAndTheSummaryFollowTheChosenDates()
        Dim stats As frm_Statistics = OpenStatistics("mva-stats-charts")
        Assert.Equal({"Statistics for Blue Car", "Vehicle Type: Passenger Vehicle", "Year: 2015", "Current Odometer: " & FormatNumber(12850, 0), "Tank: 50"},
                     Ui.Invoke(Function() {stats.Label2.Text, stats.Label9.Text, stats.Label7.Text, stats.Label6.Text, stats.Label8.Text}))
        ' The range starts at the earliest entry: every fuel price per volume.
        Assert.Equal(New Date(2024, 1, 10), Ui.Invoke(Function() stats.DateTimePicker1.Value.Date))
        ' Fuel entries 1, 5 and 9 have Custom2 1.5, 1.6 and 1.8, giving one point each.
        Assert.Equal("1.5 1.6 1.8", Points(stats.Chart1))

        Ui.Invoke(Sub()
                      stats.DateTimePicker2.Value = New Date(2024, 2, 28)
                      stats.DateTimePicker1.Value = New Date(2024, 1, 18)
                  End Sub)
        Dim v As String = Config.Volume, d As String = Config.Distance
        ' Worked: repairs 120+40=160 average 80; distance 12600-12100=500; total 160+36+48+5=249;
        ' consumption 30/500*100=6; cost 249/500*100=49.8.
        Assert.Equal({"Average ""Fuel"" cost:", C(1.6D) & " per " & v, "Average ""Other Expenses"" cost:", C(5), "Average ""repair and Maintenance"" cost:", C(80),
                      "Average ""Trip"" cost:", C(36), "Distance traveled:", FormatNumber(500, 0) & " " & d, "Total ""Fuel"" consumed:", FormatNumber(30, 2) & " " & v, "Total ""Fuel"" expense:", C(48),
                      "Total ""Other Expenses"":", C(5), "Total ""Repair and Maintenance"" expense:", C(160), "Total ""Trip"" expense:", C(36),
                      "Total overall expense:", C(249), "Fuel consumption rate:", FormatNumber(6, 2) & " " & v & " per 100 " & d, "Cost of ownership:", C(49.8D) & " per 100 " & d},
                     Ui.Invoke(Function() stats.PrintableListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()))

        ' Entries from 18 Jan to 28 Feb 2024: repair 120, trip 36, fuel 48 (30 at 1.6), repair 40, other 5.
        Dim expected As String() = {"1.6", "5", "120 40", "36", "12100 12200 12400 12500 12600", "30", "48", "5", "120 40", "36", "120 36 48 40 5"}
        ' Steps through the eleven chart kinds, with k copied for the lambdas; the selection is
        ' queued with Act, and Nag follows only for k above 0 because index 0 is the kind already
        ' shown after load.
        For kind As Integer = 0 To 10
            Dim k As Integer = kind
            Dim title As String = Ui.Invoke(Function() stats.ComboBox1.Items(k).ToString())
            Ui.Act(Sub() stats.ComboBox1.SelectedIndex = k)
            If k > 0 Then Ui.Nag()
            ' Waits for the axis title, ignoring case, so the points read next come from the newly
            ' chosen chart, not the previous one.
            Logbook.WaitUntil(Function() String.Equals(stats.Chart1.AxisX.Title.Text, title, StringComparison.OrdinalIgnoreCase))
            Assert.Equal(title.ToLower(), Ui.Invoke(Function() stats.Chart1.AxisX.Title.Text.ToLower()))
            Assert.Equal(expected(k), Points(stats.Chart1))
        Next

        ' A range without entries empties the chart, titled after the choice.
        Ui.Invoke(Sub() stats.DateTimePicker1.Value = New Date(2024, 2, 26))
        ' 26 to 28 Feb holds no entry (7 is on 25 Feb, 8 on 1 Mar), so kind 0 is drawn titled but
        ' without points.
        Ui.Act(Sub() stats.ComboBox1.SelectedIndex = 0)
        Ui.Nag()
        Logbook.WaitUntil(Function() stats.Chart1.AxisX.Title.Text = "Average fuel cost")
        Assert.Equal("Average fuel cost", Ui.Invoke(Function() stats.Chart1.AxisX.Title.Text))
        Assert.Equal("", Points(stats.Chart1))
        ' A start after the end is refused, as an end before the start is.
        Ui.Act(Sub() stats.DateTimePicker1.Value = New Date(2024, 3, 5))
        ' 5 Mar lies after the 28 Feb end, so the change is queued with Act and the refusal notice
        ' is answered.
        Assert.Contains("should not be greater", Ui.Answer("OK"))
    End Sub

    <Fact>
    Public Sub AVehicleWithoutEntriesOpensAndOddValuesAreReadOrTold()
        ' Entries are removed directly through Session, so Statistics opens for a vehicle with
        ' none; the window only has to appear and close.
        Dim main As frm_Main = Logbook.Open("mva-stats-odd")
        Session.Db = Path.Combine(Path.GetTempPath(), "mva-stats-odd.mva")
        Session.Exec("DELETE FROM tbl_Entry")
        Ui.Click(main.StatisticsToolStripMenuItem)
        Ui.Nag()
        Ui.Nag()
        Dim stats As frm_Statistics = Ui.WaitFor(Of frm_Statistics)()
        Ui.Invoke(Sub() stats.Close())

        ' An empty odometer reading is skipped and a fractional one read; an empty fuel amount is told (summary and its rerun for the range).
        Session.Exec("INSERT INTO tbl_Entry(ID, Date, Odometer, Vehicle_Name, Type, Amount, Custom1, Custom2) VALUES(1, '2024-01-10', '12000', @p0, '4', '', '40', '1.5'), (2, '2024-01-15', '', @p0, '3', '10', '', ''), (3, '2024-01-20', '12100.4', @p0, '3', '5', '', '')", Logbook.Car)
        Ui.Click(main.StatisticsToolStripMenuItem)
        Ui.Nag()
        Ui.Nag()
        Assert.Contains("Conversion from string", Ui.Answer("OK"))
        Ui.Answer("OK")
        stats = Ui.WaitFor(Of frm_Statistics)()
        ' Item 9 is the distance: 12100.4 less 12000 formats as 100 with no decimals, and entry 2
        ' with its empty odometer is left out.
        Session.Expect(FormatNumber(100, 0) & " " & Config.Distance, Function() If(stats.PrintableListView1.Items.Count > 9, stats.PrintableListView1.Items(9).Text, ""))
    End Sub

    <Fact>
    Public Sub ChartOptionsZoomSaveImagePrintAndPreview()
        Dim stats As frm_Statistics = OpenStatistics("mva-stats-output")
        Ui.Click(stats.BarToolStripMenuItem)
        Ui.Nag()
        Logbook.WaitUntil(Function() stats.Chart1.Gallery = Gallery.Bar)
        Assert.Equal({"Bar", "False"}, Ui.Invoke(Function() {stats.Chart1.Gallery.ToString(), stats.LineToolStripMenuItem.Checked.ToString()}))

        Ui.Click(stats.ToolStripButton4)
        Ui.Nag()
        Dim zoom As frm_ChartZoom = Ui.WaitFor(Of frm_ChartZoom)()
        Assert.Equal("1.5 1.6 1.8", Points(zoom.Chart1))
        Assert.Equal({"Bar", "Average fuel cost"}, Ui.Invoke(Function() {zoom.Chart1.Gallery.ToString(), zoom.Chart1.AxisX.Title.Text}))
        Ui.Invoke(Sub() zoom.Close())

        ' The saved file, its ending in capitals, is a picture of the chart: its size, with the blue bars.
        Dim png As String = Path.Combine(Path.GetTempPath(), "mva-stats-chart.PNG")
        File.Delete(png)
        Ui.Click(stats.ToolStripButton5)
        Ui.Nag()
        Ui.ChooseFile(png)
        ' The save is waited on by the file appearing; the picture must be the chart's size with
        ' over 1000 sampled pixels near SteelBlue.
        Logbook.WaitUntil(Function() File.Exists(png))
        Using saved As New Bitmap(png)
            Assert.Equal(Ui.Invoke(Function() stats.Chart1.Size), saved.Size)
            Assert.True(Logbook.Ink(saved, AddressOf Logbook.Blue) > 1000, "no chart in the saved image")
        End Using

        ' Print the chart: the printer's PDF shows the blue bars.
        Dim since As Date = Now
        ' since marks the time before printing so only a PDF written afterwards is taken;
        ' frm_SelectPrint is accepted with its default choice.
        Ui.Click(stats.ToolStripButton2)
        Ui.Nag()
        Ui.Click(Ui.WaitFor(Of frm_SelectPrint)().OK_Button)
        Logbook.PrintDialogOK()
        Dim page As String = Path.Combine(Path.GetTempPath(), "mva-stats-printed")
        ' pdftoppm renders the page at 40 dpi into one PNG named page plus .png; fewer than 100
        ' blue samples there means no chart was printed.
        Logbook.Tool("pdftoppm", "-r 40 -png -singlefile """ & Logbook.Printed(since) & """ """ & page & """")
        Using printed As New Bitmap(page & ".png")
            Assert.True(Logbook.Ink(printed, AddressOf Logbook.Blue) > 100, "no chart on the printed page")
        End Using

        ' Preview the list: a page with its rows.
        Ui.Click(stats.ToolStripButton3)
        Ui.Nag()
        Dim choice As frm_SelectPrint = Ui.WaitFor(Of frm_SelectPrint)()
        ' rb_list picks the list instead of the chart; the preview must hold exactly one page with
        ' over 200 sampled dark pixels.
        Ui.Invoke(Sub() choice.rb_list.Checked = True)
        Ui.Click(choice.OK_Button)
        Dim preview As PrintPreviewDialog = Ui.WaitFor(Of PrintPreviewDialog)()
        Dim pages As Bitmap() = Logbook.PreviewPages(preview)
        Assert.Equal(1, pages.Length)
        Assert.True(Logbook.Ink(pages(0), AddressOf Logbook.Dark) > 200, "the preview page is empty")
    End Sub
End Class
