Namespace Mobile_Vehicle_Admin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Statistics
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChartOptionsToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents LineStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChartOptionsToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChartTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScatterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Show3DChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPointLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowBordersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLegendBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.LineStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DashDotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DashDotDotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineWidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PxToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PxToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PxToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Chart1 = New SoftwareFX.ChartFX.Lite.Chart()
        Me.PrintableListView1 = New PrintableListView.PrintableListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ChartOptionsToolStripDropDownButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Close"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Print"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Print Preview"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Zoom"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Save Image"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ChartOptionsToolStripDropDownButton
        '
        Me.ChartOptionsToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChartTypeToolStripMenuItem, Me.Show3DChartToolStripMenuItem, Me.ShowPointLabelsToolStripMenuItem, Me.ShowBordersToolStripMenuItem, Me.ShowLegendBoxToolStripMenuItem, Me.ToolStripSeparator7, Me.LineStyleToolStripMenuItem, Me.LineWidthToolStripMenuItem})
        Me.ChartOptionsToolStripDropDownButton.Name = "ChartOptionsToolStripDropDownButton"
        Me.ChartOptionsToolStripDropDownButton.Text = "Chart Options"
        Me.ChartTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LineToolStripMenuItem, Me.BarToolStripMenuItem, Me.AreaToolStripMenuItem, Me.ScatterToolStripMenuItem, Me.PieToolStripMenuItem})
        Me.ChartTypeToolStripMenuItem.Name = "ChartTypeToolStripMenuItem"
        Me.ChartTypeToolStripMenuItem.Text = "Chart Type"
        Me.LineToolStripMenuItem.Checked = True
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Text = "Line"
        Me.BarToolStripMenuItem.Name = "BarToolStripMenuItem"
        Me.BarToolStripMenuItem.Text = "Bar"
        Me.AreaToolStripMenuItem.Name = "AreaToolStripMenuItem"
        Me.AreaToolStripMenuItem.Text = "Area"
        Me.ScatterToolStripMenuItem.Name = "ScatterToolStripMenuItem"
        Me.ScatterToolStripMenuItem.Text = "Scatter"
        Me.PieToolStripMenuItem.Name = "PieToolStripMenuItem"
        Me.PieToolStripMenuItem.Text = "Pie"
        Me.Show3DChartToolStripMenuItem.CheckOnClick = True
        Me.Show3DChartToolStripMenuItem.Name = "Show3DChartToolStripMenuItem"
        Me.Show3DChartToolStripMenuItem.Text = "Show 3D Chart"
        Me.ShowPointLabelsToolStripMenuItem.CheckOnClick = True
        Me.ShowPointLabelsToolStripMenuItem.Name = "ShowPointLabelsToolStripMenuItem"
        Me.ShowPointLabelsToolStripMenuItem.Text = "Show Point Labels"
        Me.ShowBordersToolStripMenuItem.CheckOnClick = True
        Me.ShowBordersToolStripMenuItem.Name = "ShowBordersToolStripMenuItem"
        Me.ShowBordersToolStripMenuItem.Text = "Show Borders"
        Me.ShowLegendBoxToolStripMenuItem.CheckOnClick = True
        Me.ShowLegendBoxToolStripMenuItem.Name = "ShowLegendBoxToolStripMenuItem"
        Me.ShowLegendBoxToolStripMenuItem.Text = "Show Legend Box"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.LineStyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SolidToolStripMenuItem, Me.DashToolStripMenuItem, Me.DotToolStripMenuItem, Me.DashDotToolStripMenuItem, Me.DashDotDotToolStripMenuItem, Me.CustomToolStripMenuItem})
        Me.LineStyleToolStripMenuItem.Name = "LineStyleToolStripMenuItem"
        Me.LineStyleToolStripMenuItem.Text = "Line Style"
        Me.SolidToolStripMenuItem.Checked = True
        Me.SolidToolStripMenuItem.Name = "SolidToolStripMenuItem"
        Me.SolidToolStripMenuItem.Text = "Solid"
        Me.DashToolStripMenuItem.Name = "DashToolStripMenuItem"
        Me.DashToolStripMenuItem.Text = "Dash"
        Me.DotToolStripMenuItem.Name = "DotToolStripMenuItem"
        Me.DotToolStripMenuItem.Text = "Dot"
        Me.DashDotToolStripMenuItem.Name = "DashDotToolStripMenuItem"
        Me.DashDotToolStripMenuItem.Text = "Dash Dot"
        Me.DashDotDotToolStripMenuItem.Name = "DashDotDotToolStripMenuItem"
        Me.DashDotDotToolStripMenuItem.Text = "Dash Dot Dot"
        Me.CustomToolStripMenuItem.Name = "CustomToolStripMenuItem"
        Me.CustomToolStripMenuItem.Text = "Custom"
        Me.LineWidthToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.PxToolStripMenuItem, Me.PxToolStripMenuItem1, Me.PxToolStripMenuItem2, Me.PxToolStripMenuItem3})
        Me.LineWidthToolStripMenuItem.Name = "LineWidthToolStripMenuItem"
        Me.LineWidthToolStripMenuItem.Text = "Line Width"
        Me.ToolStripMenuItem2.Checked = True
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "1 px"
        Me.PxToolStripMenuItem.Name = "PxToolStripMenuItem"
        Me.PxToolStripMenuItem.Text = "2 px"
        Me.PxToolStripMenuItem1.Name = "PxToolStripMenuItem1"
        Me.PxToolStripMenuItem1.Text = "3 px"
        Me.PxToolStripMenuItem2.Name = "PxToolStripMenuItem2"
        Me.PxToolStripMenuItem2.Text = "4 px"
        Me.PxToolStripMenuItem3.Name = "PxToolStripMenuItem3"
        Me.PxToolStripMenuItem3.Text = "5 px"
        '
        'Labels
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(12, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(500, 22)
        Me.Label2.Text = "Statistics"
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "Chart:"
        Me.Label3.Location = New System.Drawing.Point(300, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.Text = "From:"
        Me.Label4.Location = New System.Drawing.Point(470, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 20)
        Me.Label4.Text = "To:"
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 18)
        Me.Label5.Text = "Vehicle:"
        Me.Label9.Location = New System.Drawing.Point(212, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 18)
        Me.Label9.Text = "Vehicle Type:"
        Me.Label7.Location = New System.Drawing.Point(412, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 18)
        Me.Label7.Text = "Year:"
        Me.Label6.Location = New System.Drawing.Point(512, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 18)
        Me.Label6.Text = "Current Odometer:"
        Me.Label8.Location = New System.Drawing.Point(692, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 18)
        Me.Label8.Text = "Tank:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Average fuel cost", "Average other expenses cost", "Average repair and maintenance cost", "Average trip cost", "Distance traveled", "Total fuel consumed", "Total fuel expense", "Total other expenses", "Total repair and maintenance expense", "Total trip expense", "Total overall expense"})
        Me.ComboBox1.Location = New System.Drawing.Point(56, 61)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(230, 21)
        '
        'DateTimePicker1, DateTimePicker2
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(340, 61)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(500, 61)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(120, 20)
        '
        'Chart1
        '
        Me.Chart1.Location = New System.Drawing.Point(12, 124)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(520, 380)
        '
        'PrintableListView1
        '
        Me.PrintableListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ColumnHeader1.Text = "Summary"
        Me.ColumnHeader1.Width = 240
        Me.PrintableListView1.FitToPage = True
        Me.PrintableListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.PrintableListView1.Location = New System.Drawing.Point(544, 124)
        Me.PrintableListView1.Name = "PrintableListView1"
        Me.PrintableListView1.Size = New System.Drawing.Size(260, 380)
        Me.PrintableListView1.SmallImageList = Me.ImageList1
        Me.PrintableListView1.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Statistics"
        '
        'frm_Statistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 516)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.PrintableListView1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frm_Statistics"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistics"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
