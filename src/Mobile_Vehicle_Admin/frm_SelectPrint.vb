Namespace Mobile_Vehicle_Admin
''' <summary>
''' Asks whether to print the chart ("1") or the list ("2"); the choice goes to Config.selection.
''' </summary>
Public Class frm_SelectPrint

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rb_chart.Checked Then
            Config.selection = "1"
        Else
            Config.selection = "2"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
