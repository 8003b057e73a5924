Namespace Mobile_Vehicle_Admin_PPC
Module Program
    Sub Main()
        ' Runs the message loop with frm_Main as the main form; Main returns once that form
        ' closes.
        Application.Run(frm_Main)
    End Sub
End Module
End Namespace
