''' <summary>
''' Checks that the main window's date and entry-type menus narrow the listed entries and that the
''' show-all items restore them. Entries are seeded straight into the database with Pocket.Entry and
''' read back from the list's description column in seeding order.
''' </summary>
Public Class FilterTests
    <Fact>
    Public Sub DateRangeFiltersTheList()
        Dim db As String = Pocket.Prepare("dates", "Car")
        Pocket.Entry(db, 0, "2", Today, 20000, "Today")
        Pocket.Entry(db, 1, "2", Today.AddDays(-10), 20000, "Ten days")
        Pocket.Entry(db, 2, "2", Today.AddDays(-40), 20000, "Forty days")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Assert.Equal(3, Pocket.Rows(main).Length)
        Ui.Click(main.MenuItem21)
        ' MenuItem21 keeps only today's entry, while MenuItem22 reaches back past 10 days but not
        ' 40.
        Assert.Equal({"Today"}, Pocket.Rows(main))
        Ui.Click(main.MenuItem22)
        Assert.Equal({"Today", "Ten days"}, Pocket.Rows(main))
        Ui.Click(main.MenuItem26)
        ' A custom range from 45 to 20 days ago contains only the 40-day entry.
        Dim custom = Ui.WaitFor(Of frm_CustomDates)()
        Ui.Invoke(Sub()
                      custom.dtp_start.Value = Today.AddDays(-45)
                      custom.dtp_end.Value = Today.AddDays(-20)
                  End Sub)
        Pocket.Close(custom.OK_Button, custom)
        Assert.Equal({"Forty days"}, Pocket.Rows(main))
        Ui.Click(main.MenuItem19)
        Assert.Equal(3, Pocket.Rows(main).Length)
        Pocket.Quit(main, program)
    End Sub

    <Fact>
    Public Sub EntryTypeFiltersTheList()
        Dim db As String = Pocket.Prepare("types", "Car")
        Pocket.Entry(db, 0, "4", Today, 20000, "", "45", "Shell", "30", "1.5")
        Pocket.Entry(db, 1, "2", Today, 20000, "Tune up")
        Pocket.Entry(db, 2, "1", Today, 20000, "Visit")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Dim seen As New List(Of String)
        For Each item As MenuItem In {main.MenuItem29, main.MenuItem30, main.MenuItem31, main.MenuItem32, main.MenuItem27}
            Ui.Click(item)
            ' Rows are joined with | so that an empty result records an empty string.
            seen.Add(String.Join("|", Pocket.Rows(main)))
        Next
        Pocket.Quit(main, program)
        Assert.StartsWith("30 ltr @ ", seen(0))
        ' The items filter fuel, repair, trip and other expense in turn; no expense was seeded, so
        ' that filter lists nothing. MenuItem27 shows all three entries again.
        Assert.Equal({"Tune up", "Visit", "", seen(0) & "|Tune up|Visit"}, seen.Skip(1))
    End Sub
End Class
