Namespace Mobile_Vehicle_Admin
''' <summary>
''' Picks the date range that frm_Main.start_date and end_date hold while Custom Dates is checked.
''' </summary>
Public Class frm_CustomDates

    ''' <summary>
    ''' The pickers take frm_Main's MinDate before its Value, so they start from the current range
    ''' and can offer no date that frm_Main's pickers would refuse.
    ''' </summary>
    Private Sub frm_CustomDates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtp_start.MinDate = frm_Main.start_date.MinDate
        dtp_start.Value = frm_Main.start_date.Value
        dtp_end.MinDate = frm_Main.end_date.MinDate
        dtp_end.Value = frm_Main.end_date.Value
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        frm_Main.start_date.Value = dtp_start.Value
        frm_Main.end_date.Value = dtp_end.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
