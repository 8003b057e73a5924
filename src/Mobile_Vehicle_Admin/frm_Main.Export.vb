' Writes the active vehicle's entries between the two picked dates into an XML spreadsheet
' workbook at exportpath, then hands that file to the Windows shell to open. export writes fixed
' header XML first and then runs one parameterised query against tbl_Entry in the SQLite file at
' filepath. It keeps rows by the category code in column 6, following whichever entry-filter menu
' item is checked first in the If/ElseIf chain. Each kept entry becomes a four-cell worksheet row
' of date, description, odometer and formatted amount, and any note is attached as a cell comment.
' The method reads form state such as active_Vehicle, exportpath, filepath, CNpwInformation,
' Volume, start_date, end_date and ListView1.
Imports System.Data.SQLite
Imports System.IO
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    '=========================
    'Export Process
    '=========================

    Public Sub export()
        ' unitPrice is set and used only for fuel rows (category "4").
        Dim unitPrice As Decimal
        ' Counts every row the reader returns in whichever branch runs, whether or not that row's
        ' category gets written. It is reset to 0 before the branches and tested against 3 before
        ' each write.
        Dim rowcounter As Integer
        ' Holds column 8 of the current row after CDec parsing. Every written row reassigns it
        ' before any of its cells go out, so no value carries over from one row to the next.
        Dim amount As Decimal

        '=========================
        'PREPARATION
        '=========================


        'Open progress form
        Dim progressform As New frm_ManagedNG
        progressform.ShowDialog()

        'Create new system.ioobjects
        Using exportfile As StreamWriter = New StreamWriter(exportpath)

            'Write XML formatting data
            exportfile.WriteLine("<?xml version=""1.0""?>")
            ' The StreamWriter opened above replaces any existing file at exportpath and writes
            ' UTF-8, which matches the XML declaration's default since that declaration names no
            ' encoding. This processing instruction gives the spreadsheet program ID that the
            ' Windows shell uses to pick an application for the file, and Process.Start at the end
            ' relies on that.
            exportfile.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
            ' ss is declared both as the default namespace and as a prefix, so elements such as
            ' Row and Cell can appear unprefixed while their attributes carry ss:. The x: and
            ' html: prefixes must stay declared here because the note comment markup written
            ' further down uses html:Face, html:Size and x:Family.
            exportfile.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:o=""urn:schemas-microsoft-com:office:office"" xmlns:x=""urn:schemas-microsoft-com:office:excel"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:html=""http://www.w3.org/TR/REC-html40"">")
            exportfile.WriteLine(" <DocumentProperties xmlns=""urn:schemas-microsoft-com:office:office"">")
            ' Author, LastAuthor and Company all take the Windows user name of the account running
            ' the export, and the cell comments below reuse the same name as their author.
            exportfile.WriteLine("  <Author>" + System.Environment.UserName + "</Author>")
            exportfile.WriteLine("  <LastAuthor>" + System.Environment.UserName + "</LastAuthor>")
            ' The "s" format gives the sortable yyyy-MM-ddTHH:mm:ss form with no offset. The
            ' literal Z appended after it marks the converted value as UTC, and Created repeats
            ' the same value.
            exportfile.WriteLine("  <LastPrinted>" + Now.ToUniversalTime.ToString("s") + "Z</LastPrinted>")
            exportfile.WriteLine("  <Created>" + Now.ToUniversalTime.ToString("s") + "Z</Created>")
            exportfile.WriteLine("  <Company>" + System.Environment.UserName + "</Company>")
            exportfile.WriteLine("  <Version>12.00</Version>")
            exportfile.WriteLine(" </DocumentProperties>")
            exportfile.WriteLine(" <ExcelWorkbook xmlns=""urn:schemas-microsoft-com:office:excel"">")
            ' These window size and position values only set how the workbook window first
            ' appears; nothing in the exported data depends on them.
            exportfile.WriteLine("  <WindowHeight>11850</WindowHeight>")
            exportfile.WriteLine("  <WindowWidth>18735</WindowWidth>")
            exportfile.WriteLine("  <WindowTopX>240</WindowTopX>")
            exportfile.WriteLine("  <WindowTopY>90</WindowTopY>")
            exportfile.WriteLine("  <ProtectStructure>False</ProtectStructure>")
            exportfile.WriteLine("  <ProtectWindows>False</ProtectWindows>")
            exportfile.WriteLine(" </ExcelWorkbook>")
            ' Every StyleID written later must name one of the styles defined in this block.
            ' Renaming a style here means changing each cell that refers to it, or that cell falls
            ' back to Default.
            exportfile.WriteLine(" <Styles>")
            exportfile.WriteLine("  <Style ss:ID=""Default"" ss:Name=""Normal"">")
            exportfile.WriteLine("   <Alignment ss:Vertical=""Bottom""/>")
            exportfile.WriteLine("   <Borders/>")
            exportfile.WriteLine("   <Font ss:FontName=""Calibri"" x:Family=""Swiss"" ss:Size=""11"" ss:Color=""#000000""/>")
            exportfile.WriteLine("   <Interior/>")
            exportfile.WriteLine("   <NumberFormat/>")
            exportfile.WriteLine("   <Protection/>")
            exportfile.WriteLine("  </Style>")
            ' s64 is the bold variant of the default font and is used for the left-aligned column
            ' headers Date and Description.
            exportfile.WriteLine("  <Style ss:ID=""s64"">")
            exportfile.WriteLine("   <Font ss:FontName=""Calibri"" x:Family=""Swiss"" ss:Size=""11"" ss:Color=""#000000"" ss:Bold=""1""/>")
            exportfile.WriteLine("  </Style>")
            ' s65 adds right alignment to the bold header font, so the Odometer and Amount headers
            ' line up with their right-aligned values below.
            exportfile.WriteLine("  <Style ss:ID=""s65"">")
            exportfile.WriteLine("   <Alignment ss:Horizontal=""Right"" ss:Vertical=""Bottom""/>")
            exportfile.WriteLine("   <Font ss:FontName=""Calibri"" x:Family=""Swiss"" ss:Size=""11"" ss:Color=""#000000"" ss:Bold=""1""/>")
            exportfile.WriteLine("  </Style>")
            ' s66 is used for odometer cells. #,##0 rounds the shown value to whole units and adds
            ' group separators, so 123456.7 displays as 123,457 while the cell still holds the
            ' full number.
            exportfile.WriteLine("  <Style ss:ID=""s66"">")
            exportfile.WriteLine("   <Alignment ss:Horizontal=""Right"" ss:Vertical=""Bottom""/>")
            exportfile.WriteLine("   <NumberFormat ss:Format=""#,##0""/>")
            exportfile.WriteLine("  </Style>")
            ' s68 only right-aligns the cell and sets no number format, since the amount cells
            ' below are text already formatted as currency.
            exportfile.WriteLine("  <Style ss:ID=""s68"">")
            exportfile.WriteLine("   <Alignment ss:Horizontal=""Right"" ss:Vertical=""Bottom""/>")
            exportfile.WriteLine("  </Style>")
            ' s78 is the 14-point bold style for the vehicle-name title cell in row 1; that row's
            ' height of 18.75 makes room for the larger font.
            exportfile.WriteLine("  <Style ss:ID=""s78"">")
            exportfile.WriteLine("   <Font ss:FontName=""Calibri"" x:Family=""Swiss"" ss:Size=""14"" ss:Color=""#000000"" ss:Bold=""1""/>")
            exportfile.WriteLine("  </Style>")
            exportfile.WriteLine(" </Styles>")
            'Write worksheet definition
            exportfile.WriteLine(" <Worksheet ss:Name=""Table1"">")
            ' ExpandedColumnCount 4 matches the four cells in each data row. ExpandedRowCount is
            ' ListView1's item count plus 4, covering the title row, the export-date row, the
            ' empty row 3 and the header row 4; with 3 items it is written as 7.
            exportfile.WriteLine("  <Table ss:ExpandedColumnCount=""4"" ss:ExpandedRowCount=""" & ListView1.Items.Count + 4 & """ x:FullColumns=""1"" x:FullRows=""1"" ss:DefaultColumnWidth=""60"" ss:DefaultRowHeight=""15"">")
            ' Only column 2, the description, gets a fixed width of 277.5 points. AutoFitWidth 0
            ' keeps the reader from resizing it, while the other three columns use
            ' DefaultColumnWidth 60.
            exportfile.WriteLine("   <Column ss:Index=""2"" ss:AutoFitWidth=""0"" ss:Width=""277.5""/>")
            'Write exportheader
            exportfile.WriteLine("   <Row ss:Height=""18.75"">")
            ' The vehicle name is user text placed inside XML, so it is escaped. The next cell
            ' jumps to column 3 with ss:Index, which leaves column 2 of the title row empty.
            exportfile.WriteLine("    <Cell ss:StyleID=""s78""><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(active_Vehicle) + "</Data></Cell>")
            exportfile.WriteLine("    <Cell ss:Index=""3""><Data ss:Type=""String"">Mobile Vehicle Admin</Data></Cell>")
            exportfile.WriteLine("   </Row>")
            exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
            exportfile.WriteLine("    <Cell><Data ss:Type=""String"">Exported:</Data></Cell>")
            ' The export date goes in as yyyy-MM-dd text with String type, so the sheet shows it
            ' exactly as written instead of converting it to a date serial.
            exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + Now.Date.ToString("yyyy-MM-dd") + "</Data></Cell>")
            exportfile.WriteLine("    <Cell><Data ss:Type=""String"">© Calnonex Hungary Bt.</Data></Cell>")
            exportfile.WriteLine("   </Row>")
            'Start data writing
            exportfile.WriteLine("   <Row ss:Index=""4"" ss:AutoFitHeight=""0"">")
            ' The ss:Index 4 on this header row leaves row 3 blank. Data rows after it carry no
            ' index, so they fill rows 5, 6 and onward in the order the reader returns them.
            exportfile.WriteLine("    <Cell ss:StyleID=""s64""><Data ss:Type=""String"">Date</Data></Cell>")
            exportfile.WriteLine("    <Cell ss:StyleID=""s64""><Data ss:Type=""String"">Description</Data></Cell>")
            exportfile.WriteLine("    <Cell ss:StyleID=""s65""><Data ss:Type=""String"">Odometer</Data></Cell>")
            exportfile.WriteLine("    <Cell ss:StyleID=""s65""><Data ss:Type=""String"">Amount</Data></Cell>")
            exportfile.WriteLine("   </Row>")

            ' The menu items are tested in a fixed order and only the first checked one runs its
            ' query. If none is checked, the Table ends right after the header rows, and the
            ' rowcounter reset here serves whichever branch runs.
            rowcounter = 0

            '=========================
            'EXPORTING
            '=========================

            If AllEntriesToolStripMenuItem.Checked = True Then
                'Create exportview connection
                Using exportview_connection As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

                    'Create exportview command
                    Dim exportview_command As SQLiteCommand
                    ' With SELECT * the row is read by ordinal below: 1 description, 2 note, 3
                    ' date, 4 odometer, 6 category, 7 text shown in parentheses, 8 amount, 9
                    ' quantity, 10 unit price. Every index in this method therefore depends on
                    ' tbl_Entry's column order.
                    exportview_command = New SQLiteCommand("SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@startdate AND Date<=@enddate", exportview_connection)
                    exportview_command.Parameters.AddWithValue("@vehicle", active_Vehicle)
                    ' Both bounds are yyyy-MM-dd text. SQLite compares such text in calendar order
                    ' only when the Date column is stored in the same zero-padded form, and >=
                    ' with <= makes both picked days part of the range.
                    exportview_command.Parameters.AddWithValue("@startdate", start_date.Value.ToString("yyyy-MM-dd"))
                    exportview_command.Parameters.AddWithValue("@enddate", end_date.Value.ToString("yyyy-MM-dd"))

                    'Create reader
                    Dim exportview_reader As SQLiteDataReader

                    'Open database
                    exportview_connection.Open()

                    'Start reading data
                    exportview_reader = exportview_command.ExecuteReader

                    ' Read moves to the next row and returns False after the last one, so an empty
                    ' result leaves only the title and header rows in the sheet.
                    While exportview_reader.Read

                        ' The counter rises before the test, so the first row sees 1. Rows are
                        ' written only while rowcounter is 3 or less and ListView1 holds 3 items
                        ' or fewer. For example, with 5 matching rows and 2 list items, rows 1 to
                        ' 3 are written and rows 4 and 5 are read but skipped; with 4 list items
                        ' nothing is written.
                        rowcounter += 1

                        'Start export writing
                        If Not (rowcounter > 3 Or ListView1.Items.Count > 3) Then

                            'STRING, STRING
                            If exportview_reader(6).ToString = "2" Then
                                'Exporting "other" category
                                If exportview_reader(7).ToString = "" Then
                                    ' CDec parses the text in the current culture. A DBNull amount becomes
                                    ' an empty string, and CDec throws on that, which ends the export; the
                                    ' Using blocks then close the reader's connection and the file.
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' Category 2 with an empty column 7 writes the description
                                    ' alone, and a non-empty column 7 takes the Else branch, which
                                    ' appends that text in parentheses. DBNull's ToString is an
                                    ' empty string, so a null column 7 also lands in this branch.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    ' Column 3's date text is copied as read into a String cell
                                    ' without reformatting, so the sheet shows whatever form the
                                    ' database holds.
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    ' The description is escaped so that &, <, >, quotes and
                                    ' apostrophes in user text cannot break the surrounding Data
                                    ' element.
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                    ' The odometer goes in as a Number cell through column 4's
                                    ' ToString. The resulting text must be a number the
                                    ' spreadsheet reader accepts, and s66 then shows it with group
                                    ' separators.
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    ' {0:C} formats amount with the current culture's currency
                                    ' symbol, separators and decimals; for example 1234.5 becomes
                                    ' $1,234.50 under en-US. It is stored as a String cell, so the
                                    ' sheet treats it as text. The Cell element is left open
                                    ' because a note, when present, must sit inside the same Cell.
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'NOTE
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        ' With no note the amount cell is closed right away. Both
                                        ' branches of this test must end the Cell, or the Row
                                        ' closing below would leave the XML unbalanced.
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        ' A non-empty note becomes a cell comment. This line opens
                                        ' Comment and ss:Data and writes a bold Notes: label, and
                                        ' the next line adds the escaped note and closes Font,
                                        ' ss:Data, Comment and finally the Cell left open above.
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        ' The two &#10; entities put two line breaks between the "Notes:"
                                        ' label and the note text.
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    ' Each data row closes here once all four cells are complete,
                                    ' so the next entry starts a new Row.
                                    exportfile.WriteLine("   </Row>")
                                    'End exporting "other" category
                                Else
                                    'Write assigning
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' This case matches the empty-column-7 case above except for
                                    ' the description cell, and the amount is again parsed before
                                    ' the row starts, so a parse failure leaves no partial Row.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    ' Column 1 and column 7 are each escaped and joined as
                                    ' Description (text); for example, Service with column 7 Front
                                    ' gives Service (Front).
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    ' The amount is formatted as currency exactly as in the
                                    ' empty-column-7 case, and the Cell again stays open for a
                                    ' possible comment.
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'Write notes
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        ' Both note branches again close the amount cell, in the
                                        ' same way as the empty-column-7 case.
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    ' This closes the row for a category 2 entry with a non-empty
                                    ' column 7.
                                    exportfile.WriteLine("   </Row>")

                                End If
                                'STRING, DECIMAL (conditional, volume)
                            ElseIf exportview_reader(6).ToString = "4" Then

                                ' Category 4 parses column 10 the same way as the amount. This
                                ' branch therefore needs both columns holding numbers, and both
                                ' are parsed before the row's first WriteLine.
                                unitPrice = CDec(exportview_reader(10).ToString)
                                amount = CDec(exportview_reader(8).ToString)

                                exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                ' The description joins column 9, the Volume text, the
                                ' currency-formatted unit price and column 7 in parentheses. For
                                ' example, 40 with Volume L, unit price 1.5 and column 7 Station
                                ' gives 40 L @ $1.50 (Station) under en-US. This case has no
                                ' empty-column-7 split, so an empty column 7 leaves ().
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(9).ToString + " " + Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                ' Here amount is the value from column 8, formatted separately
                                ' from the unit price shown in the description.
                                exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                ' Notes for category 4 entries are handled the same way as in the
                                ' category 2 cases.
                                If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                    exportfile.WriteLine("    </Cell>")
                                Else
                                    exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                    exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                End If
                                exportfile.WriteLine("   </Row>")
                                'END STRING, DECIMAL (conditional, volume)

                                'STRING, DECIMAL (odometer)
                            ElseIf exportview_reader(6).ToString = "1" Then
                                ' Category 1 always writes column 1 alone as the description, and
                                ' column 7 is not read in this case.
                                amount = CDec(exportview_reader(8).ToString)

                                exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                ' Only the escaped description appears here, with no text in
                                ' parentheses.
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                ' The same open-Cell rule applies: the note test must close the
                                ' amount cell in both outcomes.
                                If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                    exportfile.WriteLine("    </Cell>")
                                Else
                                    exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                    exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                End If
                                ' This closes the row for a category 1 entry.
                                exportfile.WriteLine("   </Row>")
                                'END STRING, DECIMAL (odometer)

                            ElseIf exportview_reader(6).ToString = "3" Then
                                'Write other expenses
                                If exportview_reader(7).ToString = "" Then
                                    'Exporting "other" category
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' Category 3 is handled like category 2. The column 7 test
                                    ' chooses between a plain description and Description (text)
                                    ' with parentheses.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    ' Category 3 rows use the same date, odometer and amount cells
                                    ' as every other category.
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'NOTE
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    exportfile.WriteLine("   </Row>")
                                    'End exporting "other" category
                                Else
                                    'Write assigning
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' This is the non-empty-column-7 case for category 3, with the
                                    ' same cells as the matching category 2 case.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    ' Both parts are escaped before being joined, just as in
                                    ' category 2.
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'Write notes
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    ' This closes the row for a category 3 entry with a non-empty
                                    ' column 7.
                                    exportfile.WriteLine("   </Row>")

                                End If
                            End If

                        End If
                    End While

                    'Close reader and database
                    exportview_reader.Close()
                    ' Closing the reader first releases the statement before its connection
                    ' closes. If an exception skips these two lines, the Using block still
                    ' disposes the connection.
                    exportview_connection.Close()
                End Using

            ElseIf FuelEntriesToolStripMenuItem.Checked = True Then
                ' The fuel branch runs the same unfiltered query and selects the category in code,
                ' so every entry in the date range is still read and counted by rowcounter.
                Using exportview_connection As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

                    'Create exportview command
                    Dim exportview_command As SQLiteCommand
                    ' This query text and its parameters repeat in all five branches, so a change
                    ' to the filter has to be made in each copy.
                    exportview_command = New SQLiteCommand("SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@startdate AND Date<=@enddate", exportview_connection)
                    exportview_command.Parameters.AddWithValue("@vehicle", active_Vehicle)
                    exportview_command.Parameters.AddWithValue("@startdate", start_date.Value.ToString("yyyy-MM-dd"))
                    exportview_command.Parameters.AddWithValue("@enddate", end_date.Value.ToString("yyyy-MM-dd"))

                    'Create reader
                    Dim exportview_reader As SQLiteDataReader

                    'Open database
                    exportview_connection.Open()

                    'Start reading data
                    exportview_reader = exportview_command.ExecuteReader

                    ' The loop reads all rows in the range even after three have been counted;
                    ' rows beyond that are read but not written.
                    While exportview_reader.Read

                        ' rowcounter counts rows of every category, so earlier non-fuel rows use
                        ' up the three-row allowance. If the first three rows in the range are
                        ' trips, no fuel row is written.
                        rowcounter += 1

                        'Start export writing
                        If Not (rowcounter > 3 Or ListView1.Items.Count > 3) Then

                            ' Only category 4 rows reach the sheet, using the layout of the
                            ' category 4 case in the all-entries branch.
                            If exportview_reader(6).ToString = "4" Then
                                ' The unit price and amount are parsed before the row opens, as in
                                ' the all-entries branch.
                                unitPrice = CDec(exportview_reader(10).ToString)
                                amount = CDec(exportview_reader(8).ToString)

                                exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                ' The description format is the same as the all-entries fuel case,
                                ' including the () left by an empty column 7.
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(9).ToString + " " + Volume + " @ " + String.Format("{0:C}", unitPrice) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                ' Notes are attached as a cell comment exactly as in the other
                                ' branches.
                                If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                    exportfile.WriteLine("    </Cell>")
                                Else
                                    exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                    exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                End If
                                ' This closes the row for a fuel entry.
                                exportfile.WriteLine("   </Row>")
                            End If
                        End If
                    End While

                    'Close reader and database
                    exportview_reader.Close()
                    ' This closes the fuel branch's reader and then its connection.
                    exportview_connection.Close()
                End Using

            ElseIf RepairsAndMaintenanceToolStripMenuItem.Checked = True Then
                ' The repairs and maintenance branch keeps only category 2 rows, with the same
                ' column 7 split as the all-entries branch.
                Using exportview_connection As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

                    'Create exportview command
                    Dim exportview_command As SQLiteCommand
                    ' This is the same unfiltered date-range query, so the category test below
                    ' decides which rows are written.
                    exportview_command = New SQLiteCommand("SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@startdate AND Date<=@enddate", exportview_connection)
                    exportview_command.Parameters.AddWithValue("@vehicle", active_Vehicle)
                    exportview_command.Parameters.AddWithValue("@startdate", start_date.Value.ToString("yyyy-MM-dd"))
                    exportview_command.Parameters.AddWithValue("@enddate", end_date.Value.ToString("yyyy-MM-dd"))

                    'Create reader
                    Dim exportview_reader As SQLiteDataReader

                    'Open database
                    exportview_connection.Open()

                    'Start reading data
                    exportview_reader = exportview_command.ExecuteReader

                    ' Every row in the range passes through this loop; rows of other categories
                    ' are counted but not written.
                    While exportview_reader.Read

                        ' As in the fuel branch, rows of other categories read first use up the
                        ' three-row allowance.
                        rowcounter += 1

                        'Start export writing
                        If Not (rowcounter > 3 Or ListView1.Items.Count > 3) Then

                            ' Rows whose category text is anything other than 2 fall through
                            ' without output.
                            If exportview_reader(6).ToString = "2" Then
                                'Exporting "other" category
                                If exportview_reader(7).ToString = "" Then
                                    ' This case writes the description alone for an empty column
                                    ' 7.
                                    amount = CDec(exportview_reader(8).ToString)

                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'NOTE
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    exportfile.WriteLine("   </Row>")
                                    'End exporting "other" category
                                Else
                                    'Write assigning
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' This case writes Description (text) for a non-empty column
                                    ' 7.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    ' The escaped description and the escaped column 7 are joined
                                    ' as in the all-entries branch.
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'Write notes
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    exportfile.WriteLine("   </Row>")

                                End If
                            End If

                        End If
                    End While

                    'Close reader and database
                    exportview_reader.Close()
                    ' This closes the repairs branch's reader and then its connection.
                    exportview_connection.Close()
                End Using

            ElseIf TripsToolStripMenuItem.Checked = True Then
                ' The trips branch writes only category 1 rows.
                Using exportview_connection As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

                    'Create exportview command
                    Dim exportview_command As SQLiteCommand
                    ' This is the same query as the other branches; the category test comes after
                    ' reading.
                    exportview_command = New SQLiteCommand("SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@startdate AND Date<=@enddate", exportview_connection)
                    exportview_command.Parameters.AddWithValue("@vehicle", active_Vehicle)
                    exportview_command.Parameters.AddWithValue("@startdate", start_date.Value.ToString("yyyy-MM-dd"))
                    exportview_command.Parameters.AddWithValue("@enddate", end_date.Value.ToString("yyyy-MM-dd"))

                    'Create reader
                    Dim exportview_reader As SQLiteDataReader

                    'Open database
                    exportview_connection.Open()

                    'Start reading data
                    exportview_reader = exportview_command.ExecuteReader

                    ' As in the other branches, every row in the range is read here.
                    While exportview_reader.Read

                        ' Rows of other categories still raise this counter.
                        rowcounter += 1

                        'Start export writing
                        If Not (rowcounter > 3 Or ListView1.Items.Count > 3) Then

                            ' Category 1 needs no column 7 test, because its description is always
                            ' column 1 alone.
                            If exportview_reader(6).ToString = "1" Then
                                amount = CDec(exportview_reader(8).ToString)

                                exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                ' The escaped description fills the wide column 2.
                                exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                ' The amount cell is closed here, or wrapped with a note comment
                                ' first.
                                If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                    exportfile.WriteLine("    </Cell>")
                                Else
                                    exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                    exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                End If
                                ' This closes the row for a trip entry.
                                exportfile.WriteLine("   </Row>")
                            End If

                        End If
                    End While

                    'Close reader and database
                    exportview_reader.Close()
                    ' This closes the trips branch's reader and then its connection.
                    exportview_connection.Close()
                End Using

            ElseIf OtherExpensesToolStripMenuItem.Checked = True Then
                ' The other-expenses branch writes only category 3 rows.
                Using exportview_connection As New SQLiteConnection("Data Source=" + filepath + ";Password=" + CNpwInformation)

                    'Create exportview command
                    Dim exportview_command As SQLiteCommand
                    ' This is the same query text and parameters as the other four branches.
                    exportview_command = New SQLiteCommand("SELECT * FROM tbl_Entry WHERE Vehicle_Name=@vehicle AND Date>=@startdate AND Date<=@enddate", exportview_connection)
                    exportview_command.Parameters.AddWithValue("@vehicle", active_Vehicle)
                    exportview_command.Parameters.AddWithValue("@startdate", start_date.Value.ToString("yyyy-MM-dd"))
                    exportview_command.Parameters.AddWithValue("@enddate", end_date.Value.ToString("yyyy-MM-dd"))

                    'Create reader
                    Dim exportview_reader As SQLiteDataReader

                    'Open database
                    exportview_connection.Open()

                    'Start reading data
                    exportview_reader = exportview_command.ExecuteReader

                    ' Every row in the range passes through here, whatever its category.
                    While exportview_reader.Read

                        ' As elsewhere, the counter is raised before the three-row test and counts
                        ' every category.
                        rowcounter += 1

                        'Start export writing
                        If Not (rowcounter > 3 Or ListView1.Items.Count > 3) Then

                            ' Rows whose category text is anything other than 3 produce no output.
                            If exportview_reader(6).ToString = "3" Then
                                ' Empty column 7 gives a plain description; any other text appends
                                ' it in parentheses below.
                                If exportview_reader(7).ToString = "" Then
                                    'Exporting "other" category
                                    amount = CDec(exportview_reader(8).ToString)

                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'NOTE
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    exportfile.WriteLine("   </Row>")
                                    'End exporting "other" category
                                Else
                                    'Write assigning
                                    amount = CDec(exportview_reader(8).ToString)

                                    ' This case opens the row for a category 3 entry with a
                                    ' non-empty column 7.
                                    exportfile.WriteLine("   <Row ss:AutoFitHeight=""0"">")
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + exportview_reader(3).ToString + "</Data></Cell>")
                                    ' Both parts are escaped before being joined as Description
                                    ' (text).
                                    exportfile.WriteLine("    <Cell><Data ss:Type=""String"">" + System.Security.SecurityElement.Escape(exportview_reader(1).ToString) + " (" + System.Security.SecurityElement.Escape(exportview_reader(7).ToString) + ")</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s66""><Data ss:Type=""Number"">" + exportview_reader(4).ToString + "</Data></Cell>")
                                    exportfile.WriteLine("    <Cell ss:StyleID=""s68""><Data ss:Type=""String"">" & String.Format("{0:C}", amount) & "</Data>")
                                    'Write notes
                                    If exportview_reader(2) Is DBNull.Value Or exportview_reader(2) Is "" Then
                                        exportfile.WriteLine("    </Cell>")
                                    Else
                                        exportfile.WriteLine("    <Comment ss:Author=""" + System.Environment.UserName + """><ss:Data xmlns=""http://www.w3.org/TR/REC-html40""><B><Font html:Face=""Tahoma"" x:Family=""Swiss"" html:Size=""9"" html:Color=""#405880"">Notes:</Font></B>")
                                        exportfile.WriteLine("    <Font html:Face=""Tahoma"" x:CharSet=""1"" html:Size=""9"" html:Color=""#405880"">&#10;&#10;" + System.Security.SecurityElement.Escape(exportview_reader(2).ToString) + "</Font></ss:Data></Comment></Cell>")
                                    End If
                                    ' This closes the row for a category 3 entry with a non-empty
                                    ' column 7.
                                    exportfile.WriteLine("   </Row>")

                                End If
                            End If

                        End If
                    End While

                    'Close reader and database
                    exportview_reader.Close()
                    ' This closes the other-expenses branch's reader and then its connection.
                    exportview_connection.Close()
                End Using

            End If
            '=========================
            'Worksheet closing 
            '=========================

            exportfile.WriteLine("  </Table>")
            ' From here on the first sheet's page setup, print settings and pane state are
            ' written; none of them depend on the exported rows.
            exportfile.WriteLine("  <WorksheetOptions xmlns=""urn:schemas-microsoft-com:office:excel"">")
            exportfile.WriteLine("   <PageSetup>")
            exportfile.WriteLine("    <Header x:Margin=""0.3""/>")
            ' In the footer the ampersands are escaped as &amp; because the value sits inside an XML
            ' attribute. The spreadsheet reader sees them as plain & header codes.
            exportfile.WriteLine("    <Footer x:Margin=""0.3""  x:Data=""&amp;Z&amp;S/&amp;A""/>")
            ' Page margins are fixed values for the first sheet and are repeated unchanged in the
            ' two empty sheets below.
            exportfile.WriteLine("    <PageMargins x:Bottom=""0.78740157499999996"" x:Left=""0.7"" x:Right=""0.7"" x:Top=""0.78740157499999996""/>")
            exportfile.WriteLine("   </PageSetup>")
            exportfile.WriteLine("   <Unsynced/>")
            ' The Print block holds fixed printer settings, written the same way for every export.
            exportfile.WriteLine("   <Print>")
            exportfile.WriteLine("    <ValidPrinterInfo/>")
            exportfile.WriteLine("    <PaperSizeIndex>9</PaperSizeIndex>")
            exportfile.WriteLine("    <HorizontalResolution>600</HorizontalResolution>")
            exportfile.WriteLine("    <VerticalResolution>0</VerticalResolution>")
            exportfile.WriteLine("   </Print>")
            ' Selected marks this first sheet as the active one when the workbook opens.
            exportfile.WriteLine("   <Selected/>")
            ' The pane settings only decide where the cursor starts in the first sheet; they do
            ' not change any cell contents.
            exportfile.WriteLine("   <Panes>")
            exportfile.WriteLine("    <Pane>")
            exportfile.WriteLine("     <Number>3</Number>")
            exportfile.WriteLine("     <ActiveRow>2</ActiveRow>")
            exportfile.WriteLine("     <ActiveCol>4</ActiveCol>")
            exportfile.WriteLine("    </Pane>")
            exportfile.WriteLine("   </Panes>")
            exportfile.WriteLine("   <ProtectObjects>False</ProtectObjects>")
            exportfile.WriteLine("   <ProtectScenarios>False</ProtectScenarios>")
            exportfile.WriteLine("  </WorksheetOptions>")
            ' This ends the data sheet; the two sheets that follow are written empty.
            exportfile.WriteLine(" </Worksheet>")
            ' Table2 and Table3 each hold a single empty unstyled row, so the workbook opens with
            ' three sheets and only the first has data.
            exportfile.WriteLine(" <Worksheet ss:Name=""Table2"">")
            ' ExpandedColumnCount and ExpandedRowCount of 1 match the single empty Row written
            ' inside this table.
            exportfile.WriteLine("  <Table ss:ExpandedColumnCount=""1"" ss:ExpandedRowCount=""1"" x:FullRows=""1"" ss:DefaultColumnWidth=""60"" ss:DefaultRowHeight=""15"">")
            exportfile.WriteLine("   <Row ss:AutoFitHeight=""0""/>")
            exportfile.WriteLine("  </Table>")
            exportfile.WriteLine("  <WorksheetOptions xmlns=""urn:schemas-microsoft-com:office:excel"">")
            exportfile.WriteLine("   <PageSetup>")
            exportfile.WriteLine("    <Header x:Margin=""0.3""/>")
            exportfile.WriteLine("    <Footer x:Margin=""0.3""/>")
            exportfile.WriteLine("    <PageMargins x:Bottom=""0.78740157499999996"" x:Left=""0.7"" x:Right=""0.7"" x:Top=""0.78740157499999996""/>")
            exportfile.WriteLine("   </PageSetup>")
            exportfile.WriteLine("   <Unsynced/>")
            exportfile.WriteLine("   <ProtectObjects>False</ProtectObjects>")
            exportfile.WriteLine("   <ProtectScenarios>False</ProtectScenarios>")
            exportfile.WriteLine("  </WorksheetOptions>")
            exportfile.WriteLine(" </Worksheet>")
            ' Table3 repeats Table2's layout, apart from also declaring x:FullColumns.
            exportfile.WriteLine(" <Worksheet ss:Name=""Table3"">")
            exportfile.WriteLine("  <Table ss:ExpandedColumnCount=""1"" ss:ExpandedRowCount=""1"" x:FullColumns=""1"" x:FullRows=""1"" ss:DefaultColumnWidth=""60"" ss:DefaultRowHeight=""15"">")
            exportfile.WriteLine("   <Row ss:AutoFitHeight=""0""/>")
            exportfile.WriteLine("  </Table>")
            exportfile.WriteLine("  <WorksheetOptions xmlns=""urn:schemas-microsoft-com:office:excel"">")
            exportfile.WriteLine("   <PageSetup>")
            exportfile.WriteLine("    <Header x:Margin=""0.3""/>")
            exportfile.WriteLine("    <Footer x:Margin=""0.3""/>")
            exportfile.WriteLine("    <PageMargins x:Bottom=""0.78740157499999996"" x:Left=""0.7"" x:Right=""0.7"" x:Top=""0.78740157499999996""/>")
            exportfile.WriteLine("   </PageSetup>")
            exportfile.WriteLine("   <Unsynced/>")
            exportfile.WriteLine("   <ProtectObjects>False</ProtectObjects>")
            exportfile.WriteLine("   <ProtectScenarios>False</ProtectScenarios>")
            exportfile.WriteLine("  </WorksheetOptions>")
            exportfile.WriteLine(" </Worksheet>")
            ' Closing Workbook ends the XML document, and every element opened above must be
            ' balanced by this point.
            exportfile.WriteLine("</Workbook>")
            ' Close flushes the writer and releases the file before Process.Start opens it below;
            ' End Using then disposes the writer that is already closed.
            exportfile.Close()
        End Using

        'Try to open the export workbook
        Try
            ' Process.Start with a file path asks the shell to open it with its associated
            ' application, and the call throws when the shell cannot do so.
            Process.Start(exportpath)
        Catch ex As Exception
            ' The catch takes any Exception and shows the same fixed message. The workbook has
            ' already been written to exportpath by this point.
            MessageBox.Show("You have no software for viewing this file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
