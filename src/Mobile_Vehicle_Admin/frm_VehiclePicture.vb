' Holds a form that closes itself when its Close menu item is clicked.
Namespace Mobile_Vehicle_Admin
Public Class frm_VehiclePicture

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
End Namespace
