Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Vendors
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lb_keywords As System.Windows.Forms.ListBox
    Friend WithEvents tb_name As System.Windows.Forms.TextBox
    Friend WithEvents bt_add As System.Windows.Forms.Button
    Friend WithEvents bt_delete As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lb_keywords = New System.Windows.Forms.ListBox()
        Me.tb_name = New System.Windows.Forms.TextBox()
        Me.bt_add = New System.Windows.Forms.Button()
        Me.bt_delete = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lb_keywords
        '
        Me.lb_keywords.Location = New System.Drawing.Point(12, 12)
        Me.lb_keywords.Name = "lb_keywords"
        Me.lb_keywords.Size = New System.Drawing.Size(190, 160)
        '
        'tb_name
        '
        Me.tb_name.Location = New System.Drawing.Point(12, 182)
        Me.tb_name.Name = "tb_name"
        Me.tb_name.Size = New System.Drawing.Size(190, 20)
        '
        'bt_add
        '
        Me.bt_add.Location = New System.Drawing.Point(208, 180)
        Me.bt_add.Name = "bt_add"
        Me.bt_add.Size = New System.Drawing.Size(75, 23)
        Me.bt_add.Text = "Add"
        '
        'bt_delete
        '
        Me.bt_delete.Location = New System.Drawing.Point(208, 12)
        Me.bt_delete.Name = "bt_delete"
        Me.bt_delete.Size = New System.Drawing.Size(75, 23)
        Me.bt_delete.Text = "Delete"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(127, 216)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(208, 216)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        '
        'frm_Vendors
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(295, 250)
        Me.Controls.Add(Me.lb_keywords)
        Me.Controls.Add(Me.tb_name)
        Me.Controls.Add(Me.bt_add)
        Me.Controls.Add(Me.bt_delete)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Vendors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quick Select List"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
