Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SelectPrint
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents rb_chart As System.Windows.Forms.RadioButton
    Friend WithEvents rb_list As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rb_chart = New System.Windows.Forms.RadioButton()
        Me.rb_list = New System.Windows.Forms.RadioButton()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rb_chart
        '
        Me.rb_chart.Checked = True
        Me.rb_chart.Location = New System.Drawing.Point(16, 12)
        Me.rb_chart.Name = "rb_chart"
        Me.rb_chart.Size = New System.Drawing.Size(200, 20)
        Me.rb_chart.Text = "Chart"
        '
        'rb_list
        '
        Me.rb_list.Location = New System.Drawing.Point(16, 36)
        Me.rb_list.Name = "rb_list"
        Me.rb_list.Size = New System.Drawing.Size(200, 20)
        Me.rb_list.Text = "Statistics list"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(60, 68)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(141, 68)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        '
        'frm_SelectPrint
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(230, 102)
        Me.Controls.Add(Me.rb_chart)
        Me.Controls.Add(Me.rb_list)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SelectPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
