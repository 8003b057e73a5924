Imports System.IO

''' <summary>RapidSync with the folder named by MVA_DEVICE_FOLDER as the device.</summary>
Public Class RapidSyncTests
    ''' <summary>
    ''' Recreates an empty folder in temp, removing any earlier one with its contents, and points
    ''' MVA_DEVICE_FOLDER at it so the program sees a connected device; each test clears the
    ''' variable in Finally so later tests see no device.
    ''' </summary>
    Private Function Device(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("MVA_DEVICE_FOLDER", folder)
        Return folder
    End Function

    ''' <summary>
    ''' Opens RapidSync from the main window's toolbar and returns its window once shown.
    ''' </summary>
    Private Function OpenSync() As RapidSync
        Ui.Click(Ui.WaitFor(Of frm_Main)().ToolStripButton10)
        Ui.Nag()
        Return Ui.WaitFor(Of RapidSync)()
    End Function

    <Fact>
    Public Sub CopiesTheOpenDatabaseToTheDevice()
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-sync-to.mva"))
        Try
            ' The copy is expected under My Documents inside the device folder with the database's
            ' own file name; the byte comparison below requires an exact copy of Config.filepath.
            Dim copy As String = Path.Combine(Device("mva-device-to"), "My Documents", "mva-sync-to.mva")
            Dim rs = OpenSync()
            Assert.Equal("A device is connected.", Ui.Invoke(Function() rs.lb_status.Text))
            Ui.Click(rs.bt_toDevice)
            Assert.Equal("Copied mva-sync-to.mva to the device.", Ui.Invoke(Function() rs.lb_status.Text))
            Assert.Equal(File.ReadAllBytes(Config.filepath), File.ReadAllBytes(copy))
            Ui.Click(rs.Close_Button)
        Finally
            Environment.SetEnvironmentVariable("MVA_DEVICE_FOLDER", Nothing)
        End Try
        FirstRun.Quit(program)
    End Sub

    ''' <summary>A copy changed on the device replaces the open database and shows in the main window.</summary>
    <Fact>
    Public Sub CopiesTheDeviceDatabaseBackAndReloads()
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-sync-from.mva"))
        Try
            Dim copy As String = Path.Combine(Device("mva-device-from"), "My Documents", "mva-sync-from.mva")
            ' File.Copy does not create folders, so My Documents is made first; the Red Bike row
            ' then makes the device copy differ from the open database.
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            File.Copy(Config.filepath, copy)
            FirstRun.Sql(copy, "INSERT INTO tbl_Vehicles(Vehicle_Type, Name) VALUES(@a, @b)", "Motorcycle", "Red Bike")
            Dim rs = OpenSync()
            Ui.Click(rs.bt_fromDevice)
            Ui.Nag()
            ' The status changes only after the copy finishes, so it is waited for; MainCombo
            ' equal to Red Bike alone shows the main window reloaded from the copied file.
            FirstRun.Until(Function() rs.lb_status.Text = "Copied mva-sync-from.mva from the device.", "No copy from the device.")
            Assert.Equal("Red Bike", FirstRun.MainCombo())
            Ui.Click(rs.Close_Button)
        Finally
            Environment.SetEnvironmentVariable("MVA_DEVICE_FOLDER", Nothing)
        End Try
        FirstRun.Quit(program)
    End Sub

    <Fact>
    Public Sub SaysNoDeviceIsConnectedWithoutTheDeviceFolder()
        ' Cleared before starting so a variable left by another test cannot make a device appear;
        ' both buttons must then be disabled.
        Environment.SetEnvironmentVariable("MVA_DEVICE_FOLDER", Nothing)
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-sync-none.mva"))
        Dim rs = OpenSync()
        Assert.Equal("No device is connected. False False", Ui.Invoke(Function() rs.lb_status.Text & " " & rs.bt_toDevice.Enabled & " " & rs.bt_fromDevice.Enabled))
        Ui.Click(rs.Close_Button)
        FirstRun.Quit(program)
    End Sub
End Class
