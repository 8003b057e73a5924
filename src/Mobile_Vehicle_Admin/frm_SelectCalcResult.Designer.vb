Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SelectCalcResult
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_quantity As System.Windows.Forms.Button
    Friend WithEvents bt_price As System.Windows.Forms.Button
    Friend WithEvents bt_total As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_quantity = New System.Windows.Forms.Button()
        Me.bt_price = New System.Windows.Forms.Button()
        Me.bt_total = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.Text = "Which value should be calculated?"
        '
        'bt_quantity
        '
        Me.bt_quantity.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.bt_quantity.Location = New System.Drawing.Point(12, 38)
        Me.bt_quantity.Name = "bt_quantity"
        Me.bt_quantity.Size = New System.Drawing.Size(200, 23)
        Me.bt_quantity.Text = "Quantity"
        '
        'bt_price
        '
        Me.bt_price.DialogResult = System.Windows.Forms.DialogResult.No
        Me.bt_price.Location = New System.Drawing.Point(12, 67)
        Me.bt_price.Name = "bt_price"
        Me.bt_price.Size = New System.Drawing.Size(200, 23)
        Me.bt_price.Text = "Price per unit"
        '
        'bt_total
        '
        Me.bt_total.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.bt_total.Location = New System.Drawing.Point(12, 96)
        Me.bt_total.Name = "bt_total"
        Me.bt_total.Size = New System.Drawing.Size(200, 23)
        Me.bt_total.Text = "Total cost"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(137, 131)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        '
        'frm_SelectCalcResult
        '
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(224, 166)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_quantity)
        Me.Controls.Add(Me.bt_price)
        Me.Controls.Add(Me.bt_total)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SelectCalcResult"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calculate"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
