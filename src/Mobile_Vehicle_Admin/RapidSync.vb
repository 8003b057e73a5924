Imports OpenNETCF.Desktop.Communication
Namespace Mobile_Vehicle_Admin
''' <summary>
''' Copies the open database between the desktop (Config.filepath) and the device, where it is
''' \My Documents\ plus Config.shortfilename. Desktop only.
''' </summary>
Public Class RapidSync

    ''' <summary>
    ''' One RAPI instance serves the whole form: Load connects it, the two copy buttons use it, and
    ''' FormClosed disconnects it.
    ''' </summary>
    Private rapi As New RAPI

    ''' <summary>
    ''' Builds the device path from shortfilename, so Load must set that field first; a desktop file
    ''' C:\Data\cars.db maps to \My Documents\cars.db.
    ''' </summary>
    Private Function DeviceFile() As String
        Return "\My Documents\" & Config.shortfilename
    End Function

    Private Sub RapidSync_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps only the file name from the desktop path, which is the name DeviceFile and the
        ' status messages use.
        Config.shortfilename = IO.Path.GetFileName(Config.filepath)
        ' Without a device both copy buttons are disabled, so the click handlers only run after
        ' Connect.
        If rapi.DevicePresent Then
            rapi.Connect()
            lb_status.Text = "A device is connected."
        Else
            lb_status.Text = "No device is connected."
            bt_toDevice.Enabled = False
            bt_fromDevice.Enabled = False
        End If
    End Sub

    Private Sub bt_toDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_toDevice.Click
        rapi.CopyFileToDevice(Config.filepath, DeviceFile(), True)
        lb_status.Text = "Copied " & Config.shortfilename & " to the device."
    End Sub

    ''' <summary>
    ''' Overwrites the open database with the device's copy, then reloads the main window from it.
    ''' </summary>
    Private Sub bt_fromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_fromDevice.Click
        ' Checking first means a missing device file leaves the desktop database untouched.
        If Not rapi.DeviceFileExists(DeviceFile()) Then
            lb_status.Text = "There is no " & Config.shortfilename & " on the device."
            Exit Sub
        End If
        rapi.CopyFileFromDevice(Config.filepath, DeviceFile(), True)
        ' Reloads only after the copy finishes, so the main window shows the device's data.
        frm_Main.opendatabase()
        lb_status.Text = "Copied " & Config.shortfilename & " from the device."
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Me.Close()
    End Sub

    Private Sub RapidSync_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        rapi.Disconnect()
    End Sub

End Class
End Namespace
