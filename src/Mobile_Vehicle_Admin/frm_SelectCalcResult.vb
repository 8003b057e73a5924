Namespace Mobile_Vehicle_Admin
''' <summary>
''' Asks which fuel value to calculate from the other two. Each button closes the dialog with its
''' DialogResult: Yes the quantity, No the unit price, Retry the total, Cancel nothing.
''' </summary>
Public Class frm_SelectCalcResult

End Class
End Namespace
