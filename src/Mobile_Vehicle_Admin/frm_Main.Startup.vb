' Runs the main window's startup and active-vehicle selection against two password-protected
' SQLite files: config.mvc in the startup folder, whose tbl_Config row holds the vehicle database
' path and unit options, and the vehicle database named by that path. Load either creates
' config.mvc and opens frm_Startup, or calls getpath and then getOptions and opendatabase.
' opendatabase fills the active-vehicle box, and a selection there runs the SelectedIndexChanged
' handler, which updates the type icon, Config.active_Vehicle, the status label and the picture,
' then calls ReadEntry and statistics. Every connection uses Config.filepath or the startup path
' together with Config.CNpwInformation, so getpath must run before any query on the vehicle
' database.
Imports System.Data.SQLite
Imports System.IO

Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub frm_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Application.EnableVisualStyles()

        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '           STARTUP Checks START
        ' .mvc is the CONFIG file (ext for Mobile Vehicle Configs)
        If Not File.Exists(Application.StartupPath & "\config.mvc") Then
            'file does not exist
            'create file
            Call CreateTables()
            'show enter DB path dialog
            Dim startup As New frm_Startup
            ' Load opens no database on this branch, so the vehicle box and picture are left as
            ' they are.
            startup.ShowDialog()
        Else
            'config file exists
            'now get the database path
            Call getpath()
            'now test if the DB path exists
            If Not (File.Exists(Config.filepath)) Then
                'show startup window...
                Dim startup As New frm_Startup
                ' A stored path whose file is gone also leads to frm_Startup, and options are not
                ' read.
                startup.ShowDialog()
            Else
                'DB file exists
                'get system options...
                Call getOptions()
                'now open the DB...
                Call opendatabase()
            End If

        End If
        ' Brings the main window forward after any modal startup dialog has closed.
        Me.Activate()
        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '           STARTUP Checks END
    End Sub
    '########################
    'Open database
    Sub opendatabase()
        Dim Conn As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim i As Integer = 0
        Dim Cmd As SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String = "SELECT * FROM tbl_Vehicles"
        ' Columns are read by position: 0 is the vehicle type string and 1 is the vehicle name.
        Cmd = New SQLiteCommand(sql, Conn)
        Conn.Open()
        dr = Cmd.ExecuteReader()
        ToolStripComboBox1.Items.Clear()
        While dr.Read
            ' i counts rows read, so with the Count test only the first row can pass, and its name
            ' is added only when column 0 is one of the three known type strings; the box holds at
            ' most one item.
            i = i + 1
            'update active vehicle box
            If (i < 2) And (ToolStripComboBox1.Items.Count < 2) Then
                Dim type As Integer
                If (dr.Item(0).ToString = "Passenger Vehicle") Then
                    type = 0
                    ToolStripComboBox1.Items.Add(dr.Item(1).ToString)
                ElseIf (dr.Item(0).ToString = "Truck") Then
                    type = 1
                    ToolStripComboBox1.Items.Add(dr.Item(1).ToString)
                ElseIf (dr.Item(0).ToString = "Motorcycle") Then
                    type = 2
                    ToolStripComboBox1.Items.Add(dr.Item(1).ToString)
                End If
            End If
        End While
        dr.Close()
        Conn.Close()

        ' With no items nothing is selected, but getImage still runs below.
        If (ToolStripComboBox1.Items.Count) = 0 Then

        Else
            ' Setting SelectedItem raises SelectedIndexChanged when the index changes, which runs
            ' the handler below along with its dialog, picture load, ReadEntry and statistics.
            ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items(0)
            Try
                If Not Config.lastActive_Vehicle = "" Then
                    ' FindStringExact returns -1 when the last active name is not in the box;
                    ' Items(-1) then throws, and the Catch falls back to item 0.
                    ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items(ToolStripComboBox1.FindStringExact(Config.lastActive_Vehicle))
                End If
            Catch ex As Exception
                ToolStripComboBox1.SelectedItem = ToolStripComboBox1.Items(0)
            End Try
        End If
        ' Uses whatever Config.active_Vehicle holds at this point, even when the box is empty.
        Call getImage()
    End Sub

    Sub getImage()
        Dim Conn As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim Cmd As SQLiteCommand
        Dim dr As SQLiteDataReader = Nothing
        Try
            ' If no row matches the name, the loop body never runs and PictureBox1 keeps its
            ' current image.
            Dim sql As String = "SELECT Picture FROM tbl_Vehicles WHERE Name=@name"
            Cmd = New SQLiteCommand(sql, Conn)
            Cmd.Parameters.AddWithValue("@name", Config.active_Vehicle)
            Conn.Open()
            dr = Cmd.ExecuteReader()

            While dr.Read
                Try
                    ' A missing or unreadable picture path falls back to the first image in
                    ' ImageList3. The previous picture is disposed so its file is let go.
                    If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                    PictureBox1.Image = Image.FromFile(dr.Item(0).ToString)
                Catch ex As Exception
                    PictureBox1.Image = ImageList3.Images(0)
                End Try
            End While
            dr.Close()
            Conn.Close()
        Catch ex As Exception
            ' This outer fallback covers a failed open or query, and the reader is closed only if
            ' ExecuteReader returned one.
            PictureBox1.Image = ImageList3.Images(0)
            If dr IsNot Nothing Then dr.Close()
            Conn.Close()
        End Try

    End Sub

    '########################
    'get path
    Sub getpath()
        Dim Conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & Config.CNpwInformation)
        Dim Cmd As SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String = "SELECT * FROM tbl_Config"
        Cmd = New SQLiteCommand(sql, Conn)
        Conn.Open()
        dr = Cmd.ExecuteReader()
        ' Only the first row's first column (DBPath) is read, and with no rows Config.filepath
        ' keeps its previous value.
        If dr.Read() Then Config.filepath = dr.Item(0).ToString
        dr.Close()
        Conn.Close()
    End Sub

    'get OPTIONS
    Sub getOptions()
        Dim Conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & Config.CNpwInformation)
        Dim Cmd As SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String = "SELECT * FROM tbl_Config"
        Cmd = New SQLiteCommand(sql, Conn)
        Conn.Open()
        dr = Cmd.ExecuteReader()
        dr.Read()
        'note: first item is the DB path
        'second item = position of distance
        'third item = volume
        'fourth item = mileage rate
        If Not (dr.Item(1) Is DBNull.Value) Then
            ' Distance is stored as an index into the Options form's cb_distance items, so a
            ' stored 1 takes the text of the second entry.
            Config.Distance = Options.cb_distance.Items(CInt(dr.Item(1))).ToString
            ' Volume codes 0 and 1 both map to gal and 2 maps to ltr, while any other value leaves
            ' Config.Volume unchanged.
            If (dr.Item(2) = 0) Then
                Config.Volume = "gal"
            ElseIf dr.Item(2) = 1 Then
                Config.Volume = "gal"
            ElseIf dr.Item(2) = 2 Then
                Config.Volume = "ltr"
            End If
            ' MileageRate is kept as text in a char(5) column and parsed by CDec under the current
            ' culture, so "0.55" gives 0.55 where the decimal separator is a period.
            Config.MileageRate = CDec(dr.Item(3).ToString)
        Else
            'Else the options haven't been set yet
            Config.optionsNotSet = "1"
            ' A null Distance marks options as unset, and volume and rate are not read at all.
            MessageBox.Show("Please configure the application, Extras -> Options...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dr.Close()
        Conn.Close()
    End Sub

    Sub CreateTables()
        ' Opening the connection creates config.mvc if it is absent, under the same password that
        ' later connections use.
        Dim c As New SQLiteConnection("Data Source=" & Application.StartupPath & "\config.mvc;Password=" & Config.CNpwInformation)
        c.Open()
        Using tx As SQLiteTransaction = c.BeginTransaction()
            Using cmd As SQLiteCommand = c.CreateCommand()

                ' The table starts empty, and Load calls this only when config.mvc is missing, so
                ' there is no existing table to collide with.
                cmd.CommandText = "CREATE TABLE tbl_Config(DBPath char(500), Distance float, Volume float, MileageRate char(5))"
                cmd.ExecuteNonQuery()
            End Using
            tx.Commit()
        End Using
        c.Close()
    End Sub
    '###########################
    Private Sub VehicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VehicToolStripMenuItem.Click
        Call newvehicle()
    End Sub

    Sub newvehicle()
        ' frm_ManagedNG is shown modally first and must close before frm_NewVehicle opens, the
        ' same order used for DBInfo and the vehicle selection handler.
        Dim frm As New frm_ManagedNG
        frm.ShowDialog()
        Dim vhic As New frm_NewVehicle
        vhic.ShowDialog()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim aboutForm As New frm_about
        aboutForm.ShowDialog()
    End Sub

    Private Sub DBInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBInfoToolStripMenuItem.Click
        Dim frm As New frm_ManagedNG
        frm.ShowDialog()
        Dim dbi As New frm_DBInfo
        dbi.ShowDialog()
    End Sub
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim os As New Options
        os.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub
    '##########################
    Private Sub ToolStripComboBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        'Change the type to equal the image set for that vehicle
        Dim Conn As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim Cmd As SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String = "SELECT * FROM tbl_Vehicles"
        Cmd = New SQLiteCommand(sql, Conn)
        Conn.Open()
        dr = Cmd.ExecuteReader()
        While dr.Read
            ' Every row whose name matches sets the icon from ImageList1 at index 0, 1 or 2, so
            ' with duplicate names the last row wins, and an unknown type leaves the icon
            ' unchanged.
            If dr.Item(1).ToString = ToolStripComboBox1.Items.Item(ToolStripComboBox1.SelectedIndex) Then
                Dim type As Integer
                If (dr.Item(0).ToString = "Passenger Vehicle") Then
                    type = 0
                    Me.type.Image = ImageList1.Images(type)
                ElseIf (dr.Item(0).ToString = "Truck") Then
                    type = 1
                    Me.type.Image = ImageList1.Images(type)
                ElseIf (dr.Item(0).ToString = "Motorcycle") Then
                    type = 2
                    Me.type.Image = ImageList1.Images(type)
                End If

            End If
        End While
        dr.Close()
        Conn.Close()
        'Change Active Vehicle...
        Config.active_Vehicle = ToolStripComboBox1.Items.Item(ToolStripComboBox1.SelectedIndex).ToString
        ToolStripStatusLabel1.Text = "Active Vehicle: " & Config.active_Vehicle
        Dim frm As New frm_ManagedNG
        frm.ShowDialog()
        'Get the image
        getImage()
        'Read From the DB for Active Vehicle
        Call ReadEntry()
        'Call stats
        Call statistics()
    End Sub

End Class
End Namespace
