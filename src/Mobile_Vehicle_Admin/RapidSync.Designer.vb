Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RapidSync
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lb_status As System.Windows.Forms.Label
    Friend WithEvents bt_toDevice As System.Windows.Forms.Button
    Friend WithEvents bt_fromDevice As System.Windows.Forms.Button
    Friend WithEvents Close_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lb_status = New System.Windows.Forms.Label()
        Me.bt_toDevice = New System.Windows.Forms.Button()
        Me.bt_fromDevice = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lb_status
        '
        Me.lb_status.Location = New System.Drawing.Point(12, 12)
        Me.lb_status.Name = "lb_status"
        Me.lb_status.Size = New System.Drawing.Size(276, 36)
        '
        'bt_toDevice
        '
        Me.bt_toDevice.Location = New System.Drawing.Point(12, 54)
        Me.bt_toDevice.Name = "bt_toDevice"
        Me.bt_toDevice.Size = New System.Drawing.Size(276, 23)
        Me.bt_toDevice.Text = "Copy database to the device"
        '
        'bt_fromDevice
        '
        Me.bt_fromDevice.Location = New System.Drawing.Point(12, 83)
        Me.bt_fromDevice.Name = "bt_fromDevice"
        Me.bt_fromDevice.Size = New System.Drawing.Size(276, 23)
        Me.bt_fromDevice.Text = "Copy database from the device"
        '
        'Close_Button
        '
        Me.Close_Button.Location = New System.Drawing.Point(213, 118)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.Text = "Close"
        '
        'RapidSync
        '
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(300, 152)
        Me.Controls.Add(Me.lb_status)
        Me.Controls.Add(Me.bt_toDevice)
        Me.Controls.Add(Me.bt_fromDevice)
        Me.Controls.Add(Me.Close_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RapidSync"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sync with device"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
