' A countdown form: each timer tick lowers a counter and shows it on the button, which is enabled
' at zero and then closes the form.
Namespace Mobile_Vehicle_Admin
Public Class frm_ManagedNG

    ''' <summary>
    ''' Decremented before display, so the first tick shows 4 and the fifth shows 0.
    ''' </summary>
    Private counter As Integer = 5

    Private Sub frm_ManagedNG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        counter -= 1
        Button1.Text = "Close in " & counter.ToString & " seconds"
        ' Disabling the timer here keeps counter from going below zero.
        If counter = 0 Then
            Timer1.Enabled = False
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.pocketland.de/product.php?prod_id=33996")
    End Sub
End Class
End Namespace
