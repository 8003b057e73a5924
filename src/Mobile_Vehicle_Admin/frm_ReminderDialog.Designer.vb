Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ReminderDialog
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lb_name As System.Windows.Forms.Label
    Friend WithEvents lb_date As System.Windows.Forms.Label
    Friend WithEvents lb_odometer As System.Windows.Forms.Label
    Friend WithEvents lb_vehicle As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lb_name = New System.Windows.Forms.Label()
        Me.lb_date = New System.Windows.Forms.Label()
        Me.lb_odometer = New System.Windows.Forms.Label()
        Me.lb_vehicle = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lb_name
        '
        Me.lb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_name.Location = New System.Drawing.Point(12, 12)
        Me.lb_name.Name = "lb_name"
        Me.lb_name.Size = New System.Drawing.Size(260, 20)
        '
        'lb_date
        '
        Me.lb_date.Location = New System.Drawing.Point(12, 38)
        Me.lb_date.Name = "lb_date"
        Me.lb_date.Size = New System.Drawing.Size(260, 18)
        '
        'lb_odometer
        '
        Me.lb_odometer.Location = New System.Drawing.Point(12, 58)
        Me.lb_odometer.Name = "lb_odometer"
        Me.lb_odometer.Size = New System.Drawing.Size(260, 18)
        '
        'lb_vehicle
        '
        Me.lb_vehicle.Location = New System.Drawing.Point(12, 78)
        Me.lb_vehicle.Name = "lb_vehicle"
        Me.lb_vehicle.Size = New System.Drawing.Size(260, 18)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(197, 106)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        '
        'frm_ReminderDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(284, 140)
        Me.Controls.Add(Me.lb_name)
        Me.Controls.Add(Me.lb_date)
        Me.Controls.Add(Me.lb_odometer)
        Me.Controls.Add(Me.lb_vehicle)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ReminderDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reminder"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
