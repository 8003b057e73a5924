' Handles the statistics form's chart menu options, its date range pickers and its button that
' saves the chart as an image. Each chart option handler first shows and disposes a modal
' frm_ManagedNG dialog. It then applies the same setting to Chart1 and to the Chart1 of the zoom
' form, so the two charts keep matching settings. The line style, line width and chart type groups
' each keep exactly one checked item, because every handler clears the others itself. The date
' pickers rerun charting and fillStatisticsSummary only when the range is valid, and the save
' button copies Chart1's screen pixels into Print_Image before writing them to a file.
Imports PrintableListView
Imports System.Data.SQLite
Imports SoftwareFX.ChartFX.Lite
Namespace Mobile_Vehicle_Admin
Partial Public Class frm_Statistics
    Inherits System.Windows.Forms.Form

    Friend WithEvents Show3DChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowPointLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBordersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowLegendBoxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SolidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DashDotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DashDotDotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem2 and the four Px items form the line width group, giving widths 1 through
    ''' 5 in the order they are declared here.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PxToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PxToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PxToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Created together with this form; every option handler below also writes to its Chart1, so
    ''' the zoomed chart carries the same settings as Chart1.
    ''' </summary>
    Private zoom As New frm_ChartZoom
#Region "Chart events"
    'SHOW 3D
    Private Sub Show3DChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show3DChartToolStripMenuItem.Click
        ' ShowDialog is modal, so the chart change below waits until the dialog closes; a form
        ' shown with ShowDialog is not disposed on close, hence the explicit Dispose.
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ' Reads the item's Checked state as it stands after the dialog has closed, and copies that
        ' state to both charts.
        If Show3DChartToolStripMenuItem.Checked = True Then
            Chart1.Chart3D = True
            zoom.Chart1.Chart3D = True
        Else
            Chart1.Chart3D = False
            zoom.Chart1.Chart3D = False
        End If
    End Sub
    'SHOW POINTLABELS
    Private Sub ShowPointLabelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPointLabelsToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ' Same read-after-dialog pattern: a checked item turns point labels on for both charts,
        ' and an unchecked one turns them off.
        If ShowPointLabelsToolStripMenuItem.Checked = True Then
            Chart1.PointLabels = True
            zoom.Chart1.PointLabels = True
        Else
            Chart1.PointLabels = False
            zoom.Chart1.PointLabels = False
        End If
    End Sub
    'SHOW BORDERS
    Private Sub ShowBordersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowBordersToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ' The border follows the item's state; when unchecked, the border is off on both charts.
        If ShowBordersToolStripMenuItem.Checked = True Then
            Chart1.Border = True
            zoom.Chart1.Border = True
        Else
            Chart1.Border = False
            zoom.Chart1.Border = False
        End If
    End Sub
    'SAVE BUTTON
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()

        ' Pumps pending messages and repaints the form so the area the dialog covered is redrawn
        ' before its pixels are read; without this, remains of the closed dialog could end up in
        ' the saved image.
        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()

        ' The capture reads from the form's screen graphics, so it takes whatever is painted at
        ' Chart1's position, including any window lying over it at that moment.
        Dim myGraph As Graphics = Me.CreateGraphics

        ' Sized to Chart1 and created compatible with the form's graphics; a 400 by 300 chart
        ' gives a 400 by 300 bitmap.
        Dim MyImage As New Bitmap(Chart1.Size.Width, _
                                  Chart1.Size.Height, myGraph)

        Dim g As Graphics = Graphics.FromImage(MyImage)

        Dim hdcSrc As IntPtr = myGraph.GetHdc
        Dim hdcDest As IntPtr = g.GetHdc

        ' Copies a rectangle of Chart1's size from the form, starting at Chart1.Location, to the
        ' bitmap's top left corner; a 400 by 300 chart at (12, 40) takes form pixels 12 to 411
        ' across and 40 to 339 down.
        BitBlt(hdcDest, 0, 0, Chart1.Size.Width, Chart1.Size.Height, hdcSrc, _
               Chart1.Location.X, Chart1.Location.Y, 13369376)

        ' Both device context handles must be released before their Graphics objects are used
        ' again or disposed.
        myGraph.ReleaseHdc(hdcSrc)
        g.ReleaseHdc(hdcDest)

        ' Cloned once the HDC is released, as only then are the copied pixels in MyImage, and
        ' before MyImage is disposed below, so Print_Image does not share that bitmap. The
        ' previous snapshot is disposed first.
        If Print_Image IsNot Nothing Then Print_Image.Dispose()
        Print_Image = MyImage.Clone

        ' The form graphics, the bitmap graphics and the source bitmap are all disposed here,
        ' because Print_Image already holds its own copy.
        myGraph.Dispose()
        g.Dispose()
        MyImage.Dispose()

        Dim a As DialogResult
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Bitmap (*.bmp)|*.bmp|JPEG (*.jpg,*.jpeg)|*.jpg;*.jpeg|GIF (*.gif)|*.gif|PNG (*.png)|*.png|TIFF (*.tiff)|*.tiff"
        ' FilterIndex is one-based, so 2 preselects the JPEG entry.
        dlg.FilterIndex = 2
        a = dlg.ShowDialog()
        If a = Windows.Forms.DialogResult.OK Then
            ' The format follows the ending of the chosen file name in any case, not the selected
            ' filter. A name whose ending matches none of these checks is not written.
            If dlg.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ' Save writes the format passed here, so the file content matches the ending that
                ' was tested.
                Print_Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            ' The checks are separate, but the endings differ, so at most one Save runs;
            ' photo.JPEG passes only the jpeg test, because the comparison ignores case.
            If dlg.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Or dlg.FileName.EndsWith("jpeg", StringComparison.OrdinalIgnoreCase) Then
                Print_Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If dlg.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                Print_Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If dlg.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                Print_Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' Only the four-letter ending is accepted, so a name such as chart.tif passes no check
            ' and nothing is written.
            If dlg.FileName.EndsWith("tiff", StringComparison.OrdinalIgnoreCase) Then
                Print_Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
        ' The dialog is disposed whether or not a file was chosen; Print_Image stays set after
        ' this handler returns.
        dlg.Dispose()
    End Sub
    'DATETIME1
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' As for the end date: a start later than the end only shows the message.
        If DateTimePicker1.Value < DateTimePicker2.Value Or DateTimePicker1.Value = DateTimePicker2.Value Then
            ' A start equal to the end counts as valid: both pickers on the same day still rerun
            ' charting and then the summary.
            charting()
            fillStatisticsSummary()
        Else
            ' Only the message appears; the picker keeps the rejected value, and the chart and
            ' summary keep showing what they last showed until a change makes the range valid
            ' again.
            MessageBox.Show("The 'Start Date' value should not be greater than the 'End Date' value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    'DATETIME2
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' Same check as for the start date, so changing either picker gives the same outcome for
        ' the same pair of dates.
        If DateTimePicker1.Value < DateTimePicker2.Value Or DateTimePicker1.Value = DateTimePicker2.Value Then
            charting()
            fillStatisticsSummary()
        Else
            MessageBox.Show("The 'Start Date' value should not be greater than the 'End Date' value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    'CHECKBOX SHOW LEGEND BOX ON CHART
    Private Sub ShowLegendBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLegendBoxToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ' The legend box follows the same pattern; an unchecked item hides it on both charts.
        If ShowLegendBoxToolStripMenuItem.Checked = True Then
            Chart1.SerLegBox = True
            zoom.Chart1.SerLegBox = True
        Else
            Chart1.SerLegBox = False
            zoom.Chart1.SerLegBox = False
        End If
    End Sub
#Region "Chart line style"
    'solid line
    Private Sub SolidToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolidToolStripMenuItem.Click
        ' Each handler in this group checks its own item and clears the other five, so exactly one
        ' line style stays checked; the style is then applied to both charts.
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = True
        DashToolStripMenuItem.Checked = False
        DotToolStripMenuItem.Checked = False
        DashDotToolStripMenuItem.Checked = False
        DashDotDotToolStripMenuItem.Checked = False
        CustomToolStripMenuItem.Checked = False
        Chart1.LineStyle = Drawing2D.DashStyle.Solid
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.Solid
    End Sub
    'dash line
    Private Sub DashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DashToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = False
        DashToolStripMenuItem.Checked = True
        DotToolStripMenuItem.Checked = False
        DashDotToolStripMenuItem.Checked = False
        DashDotDotToolStripMenuItem.Checked = False
        CustomToolStripMenuItem.Checked = False
        Chart1.LineStyle = Drawing2D.DashStyle.Dash
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.Dash
    End Sub
    'dot line
    Private Sub DotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = False
        DashToolStripMenuItem.Checked = False
        DotToolStripMenuItem.Checked = True
        DashDotToolStripMenuItem.Checked = False
        DashDotDotToolStripMenuItem.Checked = False
        CustomToolStripMenuItem.Checked = False
        Chart1.LineStyle = Drawing2D.DashStyle.Dot
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.Dot
    End Sub
    'dashdot line
    Private Sub DashDotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DashDotToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = False
        DashToolStripMenuItem.Checked = False
        DotToolStripMenuItem.Checked = False
        DashDotToolStripMenuItem.Checked = True
        DashDotDotToolStripMenuItem.Checked = False
        CustomToolStripMenuItem.Checked = False
        Chart1.LineStyle = Drawing2D.DashStyle.DashDot
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.DashDot
    End Sub
    'dashdotdot line
    Private Sub DashDotDotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DashDotDotToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = False
        DashToolStripMenuItem.Checked = False
        DotToolStripMenuItem.Checked = False
        DashDotToolStripMenuItem.Checked = False
        DashDotDotToolStripMenuItem.Checked = True
        CustomToolStripMenuItem.Checked = False
        Chart1.LineStyle = Drawing2D.DashStyle.DashDotDot
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.DashDotDot
    End Sub
    'custom line
    Private Sub CustomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        SolidToolStripMenuItem.Checked = False
        DashToolStripMenuItem.Checked = False
        DotToolStripMenuItem.Checked = False
        DashDotToolStripMenuItem.Checked = False
        DashDotDotToolStripMenuItem.Checked = False
        CustomToolStripMenuItem.Checked = True
        Chart1.LineStyle = Drawing2D.DashStyle.Custom
        zoom.Chart1.LineStyle = Drawing2D.DashStyle.Custom
    End Sub
#End Region 'Chart line style
#Region "Line width"
    'ToolStripMenuItem2
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ToolStripMenuItem2.Checked = True
        PxToolStripMenuItem.Checked = False
        PxToolStripMenuItem1.Checked = False
        PxToolStripMenuItem2.Checked = False
        PxToolStripMenuItem3.Checked = False
        ' Width 1 is the thinnest value the menu offers; it goes to both charts, so the zoomed
        ' view keeps it.
        Chart1.LineWidth = 1
        zoom.Chart1.LineWidth = 1
    End Sub
    Private Sub PxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PxToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ToolStripMenuItem2.Checked = False
        PxToolStripMenuItem.Checked = True
        PxToolStripMenuItem1.Checked = False
        PxToolStripMenuItem2.Checked = False
        PxToolStripMenuItem3.Checked = False
        ' PxToolStripMenuItem maps to width 2, one step above ToolStripMenuItem2.
        Chart1.LineWidth = 2
        zoom.Chart1.LineWidth = 2
    End Sub
    Private Sub PxToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PxToolStripMenuItem1.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ToolStripMenuItem2.Checked = False
        PxToolStripMenuItem.Checked = False
        PxToolStripMenuItem1.Checked = True
        PxToolStripMenuItem2.Checked = False
        PxToolStripMenuItem3.Checked = False
        Chart1.LineWidth = 3
        zoom.Chart1.LineWidth = 3
    End Sub
    Private Sub PxToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PxToolStripMenuItem2.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ToolStripMenuItem2.Checked = False
        PxToolStripMenuItem.Checked = False
        PxToolStripMenuItem1.Checked = False
        PxToolStripMenuItem2.Checked = True
        PxToolStripMenuItem3.Checked = False
        Chart1.LineWidth = 4
        zoom.Chart1.LineWidth = 4
    End Sub
    Private Sub PxToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PxToolStripMenuItem3.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        ToolStripMenuItem2.Checked = False
        PxToolStripMenuItem.Checked = False
        PxToolStripMenuItem1.Checked = False
        PxToolStripMenuItem2.Checked = False
        PxToolStripMenuItem3.Checked = True
        ' Width 5 is the widest value this group sets.
        Chart1.LineWidth = 5
        zoom.Chart1.LineWidth = 5
    End Sub
#End Region 'Line width
#Region "Chart Type"
    ''' <summary>
    ''' In the chart type group, each handler checks its item, clears the other four and sets the
    ''' same Gallery on both charts.
    ''' </summary>
    Private Sub LineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        LineToolStripMenuItem.Checked = True
        BarToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = False
        ScatterToolStripMenuItem.Checked = False
        PieToolStripMenuItem.Checked = False
        Chart1.Gallery = Gallery.Lines
        zoom.Chart1.Gallery = Gallery.Lines
    End Sub
    Private Sub BarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        LineToolStripMenuItem.Checked = False
        BarToolStripMenuItem.Checked = True
        AreaToolStripMenuItem.Checked = False
        ScatterToolStripMenuItem.Checked = False
        PieToolStripMenuItem.Checked = False
        Chart1.Gallery = Gallery.Bar
        zoom.Chart1.Gallery = Gallery.Bar
    End Sub
    Private Sub AreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        LineToolStripMenuItem.Checked = False
        BarToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = True
        ScatterToolStripMenuItem.Checked = False
        PieToolStripMenuItem.Checked = False
        Chart1.Gallery = Gallery.Area
        zoom.Chart1.Gallery = Gallery.Area
    End Sub
    Private Sub ScatterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScatterToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        LineToolStripMenuItem.Checked = False
        BarToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = False
        ScatterToolStripMenuItem.Checked = True
        PieToolStripMenuItem.Checked = False
        Chart1.Gallery = Gallery.Scatter
        zoom.Chart1.Gallery = Gallery.Scatter
    End Sub
    Private Sub PieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PieToolStripMenuItem.Click
        Dim x As New frm_ManagedNG()
        x.ShowDialog()
        x.Dispose()
        LineToolStripMenuItem.Checked = False
        BarToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = False
        ScatterToolStripMenuItem.Checked = False
        PieToolStripMenuItem.Checked = True
        ' Only the gallery changes; the line style, line width and display flags set earlier stay
        ' on both charts.
        Chart1.Gallery = Gallery.Pie
        zoom.Chart1.Gallery = Gallery.Pie
    End Sub
#End Region 'Chart Type

#End Region 'Chart events
End Class
End Namespace
