' TEMP declarations (replaced by helper's file)
Namespace PrintableListView
    Public Class PrintableListView
        Inherits ListView
        Public FitToPage As Boolean
        Public Sub Print()
        End Sub
        Public Sub PrintPreview()
        End Sub
    End Class
End Namespace
