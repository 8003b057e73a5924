' Handles the statistics form's print-preview button by showing two modal dialogs and then acting
' on the selection field. For "1", it copies the chart's on-screen pixels into Print_Image and
' previews PrintDocument1. For "2", it hands off to the printable list view.
' PrintDocument1_PrintPage depends on that click path having filled Print_Image first.
Imports PrintableListView
Imports SoftwareFX.ChartFX.Lite
Imports System.Data.SQLite

Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim selectPrint As New frm_SelectPrint
        Dim proc As New frm_ManagedNG
        Dim result As DialogResult = Windows.Forms.DialogResult.None
        ' The result of this dialog is not used, and it is disposed before the selection dialog
        ' opens.
        proc.ShowDialog()
        proc.Dispose()

        selectPrint.Text = "Print Preview"
        ' The result is kept before Dispose, and nothing further runs unless it is OK.
        result = selectPrint.ShowDialog()
        selectPrint.Dispose()
        If result = Windows.Forms.DialogResult.OK Then

            If selection = "1" Then
                ' Letting pending paints finish helps ensure the chart is fully drawn on screen
                ' before its pixels are copied.
                Application.DoEvents()
                Me.Refresh()
                Application.DoEvents()
                Dim graphicX As Integer
                Dim graphicY As Integer

                'Declarations
                Dim g As Graphics = Me.CreateGraphics()
                ' The bitmap is form-sized, but only a chart-sized area at its top-left receives
                ' pixels.
                Dim scaledBitmap As New Bitmap(Me.Width, Me.Height, g)
                Dim scaledGraphics As Graphics = Graphics.FromImage(scaledBitmap)

                Dim surfaceHDC As IntPtr = g.GetHdc()
                Dim bitmapHDC As IntPtr = scaledGraphics.GetHdc()

                'Copy Screen
                graphicX = Me.Chart1.Size.Width
                graphicY = Me.Chart1.Size.Height
                ' The source rectangle starts at Chart1's Location, and the copy lands at the
                ' bitmap's origin.
                BitBlt(bitmapHDC, 0, 0, graphicX, graphicY, surfaceHDC, Me.Chart1.Location.X, Me.Chart1.Location.Y, &HCC0020)
                ' Both device contexts must be released before their Graphics objects are cloned
                ' from or disposed.
                g.ReleaseHdc(surfaceHDC)
                scaledGraphics.ReleaseHdc(bitmapHDC)
                ' Cloned once the HDC is released, as only then are the copied pixels in
                ' scaledBitmap, and because scaledBitmap is disposed below, while PrintPage draws
                ' Print_Image later. The previous snapshot is disposed first.
                If Print_Image IsNot Nothing Then Print_Image.Dispose()
                Print_Image = CType(scaledBitmap.Clone, Image)

                'cleanup
                g.Dispose()
                scaledGraphics.Dispose()
                scaledBitmap.Dispose()

                Dim PRD As New PrintPreviewDialog
                PRD.Document = Me.PrintDocument1
                Dim DR As DialogResult = PRD.ShowDialog
                PRD.Dispose()
                ' Printing happens only when the preview dialog returns OK.
                If DR = Windows.Forms.DialogResult.OK Then

                    Me.PrintDocument1.Print()

                End If
            ElseIf selection = "2" Then
                Me.PrintableListView1.PrintPreview()


            End If
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' HasMorePages is never set, so one page is printed with the snapshot at the fixed 150, 60
        ' offset.
        e.Graphics.DrawImage(Print_Image, 150, 60)
    End Sub

End Class

End Namespace
