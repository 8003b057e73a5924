' Runs the startup choice between creating a new vehicle database file and opening an existing
' one. The chosen file path is stored in tbl_Config inside the password-protected config.mvc next
' to the executable. The path is also kept in the shared filepath value. A new file is then built
' by createDB. An opened file is handed to frm_Main through getpath, getOptions and opendatabase,
' in that order. The shared CNpwInformation value serves as the password for both the config
' database and every vehicle database.
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin
Public Class frm_Startup

    ''' <summary>
    ''' Ends the whole application rather than only closing this form, so no database is selected or
    ''' configured.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Acts on whichever radio button is checked; if neither is checked, or the file dialog is
    ''' cancelled, nothing is written and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked = True Then
            Dim result As DialogResult
            Dim saveFD As New SaveFileDialog
            saveFD.Filter = "Mobile Vehicle Admin Database|*.mva"
            saveFD.FileName = "MyVehicles"
            result = saveFD.ShowDialog()
            If result = DialogResult.OK Then
                ' Removes any existing file so that createDB starts from an empty SQLite file;
                ' otherwise its CREATE TABLE statements would hit tables that already exist.
                If System.IO.File.Exists(saveFD.FileName) = True Then
                    System.IO.File.Delete(saveFD.FileName)

                End If

                ' A non-empty filepath is taken to mean tbl_Config already holds a row, so that
                ' row is updated; an empty one means the first row must be inserted. The UPDATE
                ' has no WHERE clause, so it rewrites DBPath in every row of the table.
                If filepath <> "" Then

                    ' Opening config.mvc with the same password the vehicle database uses means
                    ' CNpwInformation must be set before this handler runs.
                    Dim conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & CNpwInformation)
                    conn.Open()
                    Using tsqlct As SQLiteTransaction = conn.BeginTransaction
                        Using cmd As SQLiteCommand = conn.CreateCommand
                            cmd.CommandText = "UPDATE tbl_Config SET DBPath=@DBPath"
                            cmd.Parameters.AddWithValue("@DBPath", saveFD.FileName)
                            cmd.ExecuteNonQuery()
                        End Using

                        tsqlct.Commit()
                    End Using
                    conn.Close()
                    ' The new path must be assigned before createDB, because createDB builds its
                    ' connection string solely from filepath.
                    filepath = saveFD.FileName
                    Call createDB()
                Else
                    Dim conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & CNpwInformation)
                    conn.Open()
                    Using tsqlct As SQLiteTransaction = conn.BeginTransaction
                        Using cmd As SQLiteCommand = conn.CreateCommand
                            cmd.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@DBPath)"
                            cmd.Parameters.AddWithValue("@DBPath", saveFD.FileName)
                            cmd.ExecuteNonQuery()
                        End Using

                        tsqlct.Commit()
                    End Using
                    conn.Close()
                    filepath = saveFD.FileName
                    Call createDB()
                End If

                ' Closing happens only after the config row is written and the database is built;
                ' an exception in either step leaves the form open.
                Me.Close()
            End If
        End If

        If RadioButton2.Checked = True Then
            Dim result As DialogResult
            Dim openFD As New OpenFileDialog
            openFD.Filter = "Mobile Vehicle Admin Database|*.mva"
            result = openFD.ShowDialog()
            If result = DialogResult.OK Then
                ' Uses the same update-or-insert rule for the config row as the create branch, but
                ' keeps the selected file intact.
                If filepath <> "" Then
                    Dim conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & CNpwInformation)
                    conn.Open()
                    Using tsqlct As SQLiteTransaction = conn.BeginTransaction
                        Using cmd As SQLiteCommand = conn.CreateCommand
                            cmd.CommandText = "UPDATE tbl_Config SET DBPath=@DBPath"
                            cmd.Parameters.AddWithValue("@DBPath", openFD.FileName)
                            cmd.ExecuteNonQuery()
                        End Using

                        tsqlct.Commit()
                    End Using
                    conn.Close()
                    filepath = openFD.FileName
                    ' These three calls are made only after both the config row and filepath hold
                    ' the selected file, and they are made in this fixed order.
                    frm_Main.getpath()
                    frm_Main.getOptions()
                    frm_Main.opendatabase()
                Else

                    Dim conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & CNpwInformation)
                    conn.Open()
                    Using tsqlct As SQLiteTransaction = conn.BeginTransaction
                        Using cmd As SQLiteCommand = conn.CreateCommand
                            cmd.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@DBPath)"
                            cmd.Parameters.AddWithValue("@DBPath", openFD.FileName)
                            cmd.ExecuteNonQuery()
                        End Using

                        tsqlct.Commit()
                    End Using
                    conn.Close()
                    filepath = openFD.FileName
                    frm_Main.getpath()
                    frm_Main.getOptions()
                    frm_Main.opendatabase()

                End If
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a fresh vehicle database at filepath. It first encrypts the file with
    ''' CNpwInformation. It then creates tbl_Vehicles, tbl_Entry, tbl_Keyword and tbl_Reminders,
    ''' each in its own transaction on a reopened connection. Last, it seeds tbl_Keyword with
    ''' default entries.
    ''' </summary>
    Sub createDB()
        ' No password is given here because the file was just deleted or never existed, so the
        ' connection opens a new, unencrypted file.
        Dim conn As New SQLiteConnection("Data Source=" & filepath)
        conn.Open()
        ' Applies the password to the open, unencrypted file; from here on, every Open on this
        ' connection must be preceded by SetPassword, which is why each later block repeats it.
        conn.ChangePassword(CNpwInformation)
        conn.Close()
        conn.SetPassword(CNpwInformation)
        conn.Open()
        ' Disposing an uncommitted transaction rolls it back, so a failed CREATE leaves that table
        ' absent rather than half-made.
        Using tsqlct As SQLiteTransaction = conn.BeginTransaction()
            Using cmd As SQLiteCommand = conn.CreateCommand
                ' Every column is declared with a character type, so numeric-looking values such
                ' as Year and Current_Odometer are stored as text and must be converted by whoever
                ' reads them.
                cmd.CommandText = "CREATE TABLE tbl_Vehicles(Vehicle_Type char(20), Name char(100), Year char(5), Current_Odometer char(10), Tank char(10), License_plate char(50), V_ID char(50), Picture char(100), Agent_name char(50), Agent_phone char(50), Policy_number char(50), Coverage_details char(500), Expiration_date char(20), Dealer_name char(100), Phone char(50), Address char(200), Notes char (1000))"
                cmd.ExecuteNonQuery()
            End Using
            tsqlct.Commit()
        End Using
        conn.Close()

        conn.SetPassword(CNpwInformation)
        conn.Open()
        Using tsqlct As SQLiteTransaction = conn.BeginTransaction()
            Using cmd As SQLiteCommand = conn.CreateCommand
                ' SQLite derives column affinity from the type name: ID float gets REAL affinity,
                ' the char columns get TEXT, and "string(10)" for Amount matches none of the INT,
                ' CHAR, TEXT, BLOB or REAL rules, so it gets NUMERIC affinity.
                cmd.CommandText = "CREATE TABLE tbl_Entry(ID float, Name char(100), Notes char(1000), Date char(20), Odometer char(10), Vehicle_Name char(100), Type char(5), Vendor char(100), Amount string(10), Custom1 char(10), Custom2 char(10))"
                cmd.ExecuteNonQuery()
            End Using
            tsqlct.Commit()
        End Using
        conn.Close()

        conn.SetPassword(CNpwInformation)
        conn.Open()
        Using tsqlct As SQLiteTransaction = conn.BeginTransaction()
            Using cmd As SQLiteCommand = conn.CreateCommand
                ' Type is a short text code; the seed rows below use the codes '1' to '4'.
                cmd.CommandText = "CREATE TABLE tbl_Keyword(ID float, Name char(100), Type char(5))"
                cmd.ExecuteNonQuery()
            End Using
            tsqlct.Commit()
        End Using
        conn.Close()

        conn.SetPassword(CNpwInformation)
        conn.Open()
        Using tsqlct As SQLiteTransaction = conn.BeginTransaction()
            Using cmd As SQLiteCommand = conn.CreateCommand
                ' Dates and odometer readings here are also text columns, matching tbl_Entry's
                ' Date and Odometer declarations.
                cmd.CommandText = "CREATE TABLE tbl_Reminders(ID float, Name char(100), Date char(20), Odometer char(10), Vehicle_Name char(100))"
                cmd.ExecuteNonQuery()
            End Using
            tsqlct.Commit()
        End Using
        conn.Close()

        conn.SetPassword(CNpwInformation)
        conn.Open()
        Using tsqlct As SQLiteTransaction = conn.BeginTransaction()
            Using cmd As SQLiteCommand = conn.CreateCommand
                ' Inserts 30 default keywords with IDs 0 through 29. IDs 0–5 have Type '2', 6–7
                ' have '1', 8–18 have '3', and 19–29 have '4'. All 30 run in one transaction, so
                ' an error in any insert discards the whole set.
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(0,'General Service','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(1,'Radiator flush','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(2,'Rotate tires','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(3,'Tune up','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(4,'Replace wiper blades','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(5,'Miscellaneous','2')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(6,'Business','1')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(7,'Personal','1')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(8,'Auto club membership','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(9,'Car wash','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(10,'Insurance','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(11,'Lease payment','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(12,'Loan payment','3')"
                cmd.ExecuteNonQuery()
                ' 'Miscellaneous' appears a second time here, under Type '3', after the one with
                ' ID 5 under Type '2'; rows are told apart by ID and Type, not by Name alone.
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(13,'Miscellaneous','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(14,'Parking','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(15,'Tickets/fines','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(16,'Towing','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(17,'License plate registration','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(18,'Accessories','3')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(19,'Shell','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(20,'BP','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(21,'Mobil','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(22,'Amoco','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(23,'Chevron','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(24,'Citgo','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(25,'Texaco','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(26,'Jet','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(27,'Agip','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(28,'OMV','4')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(29,'MOL','4')"

                cmd.ExecuteNonQuery()

            End Using
            ' Commits all seed rows at once; only after this are the keywords visible to later
            ' connections.
            tsqlct.Commit()
        End Using
        ' The connection is never opened again after this close, so callers that need the data
        ' must open their own connection with the password.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Starts the Getting_Started.pdf in the startup folder with the system's default handler for
    ''' that file type.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try

            ' Any failure, such as a missing file or no associated viewer, is caught and ignored,
            ' so the user sees no message.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Getting_Started.pdf")
        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
