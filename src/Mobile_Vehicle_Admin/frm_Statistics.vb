' Declares part of a statistics form: chart-type menu items plus two toolbar and combo-box
' handlers. Changing the combo box selection opens frm_ManagedNG as a modal dialog, then redraws
' through charting() once that dialog is closed.
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChartTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScatterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Close on a form shown non-modally also disposes it.
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' ShowDialog blocks here until the user closes the dialog.
            Dim frm As New frm_ManagedNG
            frm.ShowDialog()
            ' Forms shown with ShowDialog are not disposed on close, so it is released explicitly.
            frm.Dispose()
            ' Runs only after the dialog returns, so the chart is rebuilt after whatever the
            ' dialog did.
            charting()
        Catch ex As Exception
            ' If the dialog throws, charting is skipped and only the message is shown.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
