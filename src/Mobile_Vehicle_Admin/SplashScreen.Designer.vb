Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
    Friend WithEvents lb_trial As System.Windows.Forms.Label
    Friend WithEvents lb_version As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lb_name = New System.Windows.Forms.Label()
        Me.lb_trial = New System.Windows.Forms.Label()
        Me.lb_version = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lb_name
        '
        Me.lb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_name.Location = New System.Drawing.Point(10, 24)
        Me.lb_name.Name = "lb_name"
        Me.lb_name.Size = New System.Drawing.Size(300, 30)
        Me.lb_name.Text = "Mobile Vehicle Admin"
        Me.lb_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_trial
        '
        Me.lb_trial.Location = New System.Drawing.Point(10, 64)
        Me.lb_trial.Name = "lb_trial"
        Me.lb_trial.Size = New System.Drawing.Size(300, 20)
        Me.lb_trial.Text = "Trial Version"
        Me.lb_trial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_version
        '
        Me.lb_version.Location = New System.Drawing.Point(10, 90)
        Me.lb_version.Name = "lb_version"
        Me.lb_version.Size = New System.Drawing.Size(300, 20)
        Me.lb_version.Text = "Version"
        Me.lb_version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplashScreen
        '
        Me.ClientSize = New System.Drawing.Size(320, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.lb_name)
        Me.Controls.Add(Me.lb_trial)
        Me.Controls.Add(Me.lb_version)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
