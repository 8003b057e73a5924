Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_about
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
    Friend WithEvents lb_version As System.Windows.Forms.Label
    Friend WithEvents lb_trial As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lb_name = New System.Windows.Forms.Label()
        Me.lb_version = New System.Windows.Forms.Label()
        Me.lb_trial = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lb_name
        '
        Me.lb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_name.Location = New System.Drawing.Point(12, 12)
        Me.lb_name.Name = "lb_name"
        Me.lb_name.Size = New System.Drawing.Size(236, 24)
        Me.lb_name.Text = "Mobile Vehicle Admin"
        '
        'lb_version
        '
        Me.lb_version.Location = New System.Drawing.Point(12, 42)
        Me.lb_version.Name = "lb_version"
        Me.lb_version.Size = New System.Drawing.Size(236, 18)
        Me.lb_version.Text = "Version"
        '
        'lb_trial
        '
        Me.lb_trial.Location = New System.Drawing.Point(12, 62)
        Me.lb_trial.Name = "lb_trial"
        Me.lb_trial.Size = New System.Drawing.Size(236, 18)
        Me.lb_trial.Text = "Trial Version"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(173, 90)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        '
        'frm_about
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(260, 124)
        Me.Controls.Add(Me.lb_name)
        Me.Controls.Add(Me.lb_version)
        Me.Controls.Add(Me.lb_trial)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_about"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
