' Stand-in for PrintableListView (the printable list view control the program was built with): a details ListView that can print and preview its rows.
Imports System.Drawing.Printing

Namespace PrintableListView

    Public Class PrintableListView
        Inherits System.Windows.Forms.ListView

        Private _fitToPage As Boolean
        Private _row As Integer

        Public Sub New()
            Me.View = System.Windows.Forms.View.Details
        End Sub

        Public Property FitToPage() As Boolean
            Get
                Return _fitToPage
            End Get
            Set(ByVal value As Boolean)
                _fitToPage = value
            End Set
        End Property

        Public Sub Print()
            Using doc As PrintDocument = CreateDocument(), dlg As New PrintDialog()
                dlg.Document = doc
                dlg.UseEXDialog = True
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                doc.Print()
            End Using
        End Sub

        Public Sub PrintPreview()
            Using doc As PrintDocument = CreateDocument(), dlg As New PrintPreviewDialog()
                dlg.Document = doc
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        Private Function CreateDocument() As PrintDocument
            Dim doc As New PrintDocument()
            Dim f As Form = FindForm()
            doc.DocumentName = If(f IsNot Nothing AndAlso f.Text <> "", f.Text, "List")
            AddHandler doc.BeginPrint, Sub(s, e) _row = 0
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        ' Prints the header and as many rows as fit on the page; the header repeats on every page.
        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics, m As RectangleF = e.MarginBounds, k As Single = 1, fk As Single = 1
            ' libgdiplus draws text in device units whatever the page unit (points on paper, pixels in a preview) and
            ' sizes fonts for a 96-dpi screen, so a page for paper is laid out in points with fonts scaled by 72/96.
            If Not CType(sender, PrintDocument).PrintController.IsPreview Then g.PageUnit = GraphicsUnit.Point : k = 0.72F : fk = 0.75F
            m = New RectangleF(m.X * k, m.Y * k, m.Width * k, m.Height * k)
            Dim total As Integer = 0
            For Each c As ColumnHeader In Columns
                total += c.Width
            Next
            Dim fit As Single = If(_fitToPage AndAlso total * k > m.Width, m.Width / (total * k), 1.0F), scale As Single = fit * k
            Dim imgH As Single = If(SmallImageList IsNot Nothing, SmallImageList.ImageSize.Height * scale, 0)
            g.SetClip(m)
            Using f As New Font(Font.FontFamily, Font.Size * fit * fk, Font.Style), fb As New Font(f, FontStyle.Bold), _
                  sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Trimming = StringTrimming.EllipsisCharacter
                sf.LineAlignment = StringAlignment.Center
                Dim rowH As Single = Math.Max(f.GetHeight(g), imgH) + 4 * scale
                Dim y As Single = m.Top
                DrawRow(g, Nothing, fb, sf, scale, y, rowH, m.Left)
                y += rowH
                Dim printed As Integer = 0
                While _row < Items.Count AndAlso (printed = 0 OrElse y + rowH <= m.Bottom)
                    DrawRow(g, Items(_row), f, sf, scale, y, rowH, m.Left)
                    y += rowH : _row += 1 : printed += 1
                End While
            End Using
            e.HasMorePages = _row < Items.Count
        End Sub

        ' Draws one line of cells; item Nothing means the column header line.
        Private Sub DrawRow(ByVal g As Graphics, ByVal item As ListViewItem, ByVal f As Font, ByVal sf As StringFormat, _
                            ByVal scale As Single, ByVal y As Single, ByVal h As Single, ByVal x As Single)
            For i As Integer = 0 To Columns.Count - 1
                Dim col As ColumnHeader = Columns(i)
                Dim cell As New RectangleF(x, y, col.Width * scale, h)
                Dim text As String = col.Text
                If item Is Nothing Then
                    g.FillRectangle(Brushes.Gainsboro, cell)
                    g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
                ElseIf i < item.SubItems.Count Then
                    text = item.SubItems(i).Text
                Else
                    text = ""
                End If
                If item IsNot Nothing AndAlso GridLines Then g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
                Dim tr As RectangleF = RectangleF.Inflate(cell, -2 * scale, 0)
                If item IsNot Nothing AndAlso i = 0 AndAlso SmallImageList IsNot Nothing Then
                    Dim idx As Integer = item.ImageIndex
                    If idx < 0 AndAlso item.ImageKey <> "" Then idx = SmallImageList.Images.IndexOfKey(item.ImageKey)
                    Dim sz As SizeF = New SizeF(SmallImageList.ImageSize.Width * scale, SmallImageList.ImageSize.Height * scale)
                    If idx >= 0 AndAlso idx < SmallImageList.Images.Count Then
                        g.DrawImage(SmallImageList.Images(idx), tr.X, y + (h - sz.Height) / 2, sz.Width, sz.Height)
                    End If
                    tr = New RectangleF(tr.X + sz.Width + 2 * scale, tr.Y, Math.Max(0, tr.Width - sz.Width - 2 * scale), tr.Height)
                End If
                sf.Alignment = If(col.TextAlign = HorizontalAlignment.Right, StringAlignment.Far, _
                               If(col.TextAlign = HorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Near))
                g.DrawString(text, f, Brushes.Black, tr, sf)
                x += cell.Width
            Next
        End Sub

    End Class

End Namespace
