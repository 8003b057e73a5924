' Lets the user either create a new database file or choose an existing one, and records the
' chosen path in tbl_Config inside config.mvc, an encrypted SQLite file stored beside the
' executable. A new file is deleted, then rebuilt by createDB, which encrypts it, creates four
' tables and seeds default keywords. An existing file is handed to frm_Main through getpath,
' getOptions and opendatabase. State is shared through Config: AppPath must be set before any
' config connection is built, and filepath must hold the new path before createDB runs. An empty
' filepath selects INSERT of the config row instead of UPDATE.
Imports System.Data.SQLite
Imports System.Reflection

Namespace Mobile_Vehicle_Admin_PPC
''' <summary>
''' Startup form with two actions: Button1 acts on the checked radio button and Button2 quits.
''' </summary>
Public Class frm_Startup

    ''' <summary>
    ''' Exits without touching config.mvc or Config.filepath, so nothing chosen on this form is
    ''' saved.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The two radio checks are separate If blocks rather than an If/Else; with neither checked the
    ''' click only sets AppPath and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Get Path of this program
        Config.AppPath = IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)


        ' New-database path: choose a file name, record it, then build the schema.
        If RadioButton1.Checked Then
            Dim sfd As New SaveFileDialog
            sfd.Filter = "Mobile Vehicle Admin Database|*.mva"
            Dim sfdr As DialogResult = sfd.ShowDialog
            ' On Cancel nothing is written and the form stays open so the user can choose again.
            If sfdr = Windows.Forms.DialogResult.OK Then
                ' The save dialog has asked before replacing an existing file. It is deleted here
                ' because createDB cannot open an encrypted file without its password, nor create
                ' tables the file already holds.
                IO.File.Delete(sfd.FileName)
                ' An empty Config.filepath means no tbl_Config row is assumed to exist yet, so
                ' this branch inserts one. Otherwise the UPDATE has no WHERE clause and overwrites
                ' DBPath in every row, which replaces the single stored path.
                If Config.filepath <> "" Then
                    ' config.mvc is opened with the same CNpwInformation password that createDB
                    ' later applies to the data file.
                    Dim cnn As New SQLiteConnection("Data Source=" + Config.AppPath + "\config.mvc;Password=" + Config.CNpwInformation)
                    cnn.Open()
                    ' The write is committed only after ExecuteNonQuery returns. If it throws,
                    ' disposing the uncommitted transaction rolls it back.
                    Using trans As SQLiteTransaction = cnn.BeginTransaction
                        Using cmd As SQLiteCommand = cnn.CreateCommand
                            cmd.CommandText = "UPDATE tbl_Config SET DBPath=@DBPath"
                            cmd.Parameters.AddWithValue("@DBPath", sfd.FileName)
                            cmd.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    cnn.Close()
                    ' Must come before createDB, because createDB builds its connection string
                    ' only from Config.filepath.
                    Config.filepath = sfd.FileName
                    Me.createDB()
                Else
                    ' Same as the branch above, except it adds the first config row instead of
                    ' updating it.
                    Dim cnn As New SQLiteConnection("Data Source=" + Config.AppPath + "\config.mvc;Password=" + Config.CNpwInformation)
                    cnn.Open()

                    Using trans As SQLiteTransaction = cnn.BeginTransaction
                        Using cmd As SQLiteCommand = cnn.CreateCommand
                            cmd.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@DBPath)"
                            cmd.Parameters.AddWithValue("@DBPath", sfd.FileName)
                            cmd.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    cnn.Close()
                    Config.filepath = sfd.FileName
                    Me.createDB()
                End If
                ' The form closes only after the config write and database creation have finished
                ' without an exception.
                Me.Close()
            End If
        End If
        ' Existing-database path: no file is deleted and no schema is created. The selected file
        ' is expected to already hold the tables and to open with CNpwInformation.
        If RadioButton2.Checked Then
            Dim ofd As New OpenFileDialog
            ofd.Filter = "Mobile Vehicle Admin Database|*.mva"
            Dim ofdr As DialogResult = ofd.ShowDialog
            If ofdr = Windows.Forms.DialogResult.OK Then
                ' Same INSERT-or-UPDATE choice on Config.filepath as in the new-database branch.
                If Config.filepath <> "" Then
                    Dim cnn As New SQLiteConnection("Data Source=" + Config.AppPath + "\config.mvc;Password=" + Config.CNpwInformation)
                    cnn.Open()
                    Using trans As SQLiteTransaction = cnn.BeginTransaction
                        Using cmd As SQLiteCommand = cnn.CreateCommand
                            cmd.CommandText = "UPDATE tbl_Config SET DBPath=@DBPath"
                            cmd.Parameters.AddWithValue("@DBPath", ofd.FileName)
                            cmd.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    cnn.Close()
                    Config.filepath = ofd.FileName
                    ' These calls on frm_Main run after the config row and Config.filepath are
                    ' updated, so anything they read from either already sees the new path.
                    frm_Main.getpath()
                    frm_Main.getOptions()
                    frm_Main.opendatabase()
                Else
                    ' First-run variant: inserts the config row, then refreshes frm_Main in the
                    ' same order.
                    Dim cnn As New SQLiteConnection("Data Source=" + Config.AppPath + "\config.mvc;Password=" + Config.CNpwInformation)
                    cnn.Open()

                    Using trans As SQLiteTransaction = cnn.BeginTransaction
                        Using cmd As SQLiteCommand = cnn.CreateCommand
                            cmd.CommandText = "INSERT INTO tbl_Config(DBPath) VALUES(@DBPath)"
                            cmd.Parameters.AddWithValue("@DBPath", ofd.FileName)
                            cmd.ExecuteNonQuery()
                        End Using
                        trans.Commit()
                    End Using
                    cnn.Close()
                    Config.filepath = ofd.FileName
                    frm_Main.getpath()
                    frm_Main.getOptions()
                    frm_Main.opendatabase()
                End If
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a fresh encrypted database at Config.filepath, which Button1_Click has just deleted.
    ''' It encrypts an empty file, then creates each table and the seed rows in its own transaction,
    ''' closing and reopening with SetPassword between steps. A failure partway leaves the earlier
    ''' tables committed, so the file is partly built.
    ''' </summary>
    Sub createDB()
        'Create Database
        Using cnn As New SQLiteConnection("Data Source=" + Config.filepath)
            cnn.Open()
            ' The first Open creates the empty file with no password, and ChangePassword then
            ' encrypts it. From here on every Open needs the password.
            cnn.ChangePassword(Config.CNpwInformation)
            cnn.Close()

            'Create Database
            cnn.SetPassword(Config.CNpwInformation)
            cnn.Open()

            Using trans As SQLiteTransaction = cnn.BeginTransaction
                Using cmd As SQLiteCommand = cnn.CreateCommand
                    ' SQLite gives char(n) columns TEXT affinity and does not enforce the length,
                    ' so these sizes do not limit stored values.
                    cmd.CommandText = "CREATE TABLE tbl_Vehicles(Vehicle_Type char(20), Name char(100), Year char(5), Current_Odometer char(10), Tank char(10), License_plate char(50), V_ID char(50), Picture char(100), Agent_name char(50), Agent_phone char(50), Policy_number char(50), Coverage_details char(500), Expiration_date char(20), Dealer_name char(100), Phone char(50), Address char(200), Notes char (1000))"
                    cmd.ExecuteNonQuery()
                End Using

                trans.Commit()
            End Using

            cnn.Close()

            'Create Table 1
            cnn.SetPassword(Config.CNpwInformation)
            cnn.Open()

            Using trans As SQLiteTransaction = cnn.BeginTransaction
                Using cmd As SQLiteCommand = cnn.CreateCommand
                    ' ID float gets REAL affinity. Amount string(10) matches none of SQLite's type
                    ' keywords, so it gets NUMERIC affinity and numeric-looking text is stored as
                    ' a number.
                    cmd.CommandText = "CREATE TABLE tbl_Entry(ID float, Name char(100), Notes char(1000), Date char(20), Odometer char(10), Vehicle_Name char(100), Type char(5), Vendor char(100), Amount string(10), Custom1 char(10), Custom2 char(10))"
                    cmd.ExecuteNonQuery()
                End Using

                trans.Commit()
            End Using

            cnn.Close()
            'Create Table 2
            cnn.SetPassword(Config.CNpwInformation)
            cnn.Open()

            Using trans As SQLiteTransaction = cnn.BeginTransaction
                Using cmd As SQLiteCommand = cnn.CreateCommand
                    ' Lookup list whose Type column holds a one-character code as text, filled by
                    ' the inserts below.
                    cmd.CommandText = "CREATE TABLE tbl_Keyword(ID float, Name char(100), Type char(5))"
                    cmd.ExecuteNonQuery()
                End Using

                trans.Commit()
            End Using

            cnn.Close()

            'Create Table 4
            cnn.SetPassword(Config.CNpwInformation)
            cnn.Open()

            Using trans As SQLiteTransaction = cnn.BeginTransaction
                Using cmd As SQLiteCommand = cnn.CreateCommand
                    ' Last table; the seed inserts follow on a fresh connection open.
                    cmd.CommandText = "CREATE TABLE tbl_Reminders(ID float, Name char(100), Date char(20), Odometer char(10), Vehicle_Name char(100))"
                    cmd.ExecuteNonQuery()
                End Using

                trans.Commit()
            End Using

            cnn.Close()
            cnn.SetPassword(Config.CNpwInformation)
            cnn.Open()

            ' All 30 seed rows share one transaction, so either every row is committed or none is.
            ' IDs run 0 to 29 without gaps.
            Using trans As SQLiteTransaction = cnn.BeginTransaction
                Using cmd As SQLiteCommand = cnn.CreateCommand
                    ' IDs 0 to 5 carry Type '2'.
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

                    ' IDs 6 and 7 carry Type '1'.
                    cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(6,'Business','1')"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(7,'Personal','1')"
                    cmd.ExecuteNonQuery()

                    ' IDs 8 to 18 carry Type '3'. 'Miscellaneous' also appears at ID 5 under Type
                    ' '2', so names are only unique within a Type.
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

                    ' IDs 19 to 29, eleven rows, carry Type '4', continuing through the group
                    ' below.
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

                trans.Commit()
            End Using

            ' The explicit Close is followed by disposal at End Using. On an exception anywhere
            ' above, the Using block still disposes the connection.
            cnn.Close()
        End Using
    End Sub
End Class
End Namespace
