Namespace Mobile_Vehicle_Admin_PPC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem45 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem46 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.MenuItem30 = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.MenuItem32 = New System.Windows.Forms.MenuItem()
        Me.MenuItem33 = New System.Windows.Forms.MenuItem()
        Me.MenuItem34 = New System.Windows.Forms.MenuItem()
        Me.MenuItem35 = New System.Windows.Forms.MenuItem()
        Me.MenuItem36 = New System.Windows.Forms.MenuItem()
        Me.MenuItem37 = New System.Windows.Forms.MenuItem()
        Me.MenuItem47 = New System.Windows.Forms.MenuItem()
        Me.MenuItem48 = New System.Windows.Forms.MenuItem()
        Me.MenuItem38 = New System.Windows.Forms.MenuItem()
        Me.MenuItem39 = New System.Windows.Forms.MenuItem()
        Me.MenuItem40 = New System.Windows.Forms.MenuItem()
        Me.MenuItem41 = New System.Windows.Forms.MenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ch_date = New System.Windows.Forms.ColumnHeader()
        Me.ch_description = New System.Windows.Forms.ColumnHeader()
        Me.ch_odometer = New System.Windows.Forms.ColumnHeader()
        Me.ch_amount = New System.Windows.Forms.ColumnHeader()
        Me.ch_id = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem42 = New System.Windows.Forms.MenuItem()
        Me.MenuItem43 = New System.Windows.Forms.MenuItem()
        Me.MenuItem44 = New System.Windows.Forms.MenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem45)
        Me.MenuItem1.Text = "Edit Vehicle"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Edit Vehicle..."
        '
        'MenuItem45
        '
        Me.MenuItem45.Text = "Delete Vehicle..."
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem46)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem33)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem34)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem38)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem39)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem40)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem41)
        Me.MenuItem2.Text = "File"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem13)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem14)
        Me.MenuItem6.Text = "New"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Vehicle..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Fuel Entry..."
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Repair or Maintenance..."
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "Trip..."
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "Other Expense..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "Reminder..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Open DB..."
        '
        'MenuItem46
        '
        Me.MenuItem46.Text = "DB Info..."
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.MenuItems.Add(Me.MenuItem17)
        Me.MenuItem16.MenuItems.Add(Me.MenuItem18)
        Me.MenuItem16.Text = "View"
        '
        'MenuItem17
        '
        Me.MenuItem17.MenuItems.Add(Me.MenuItem19)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem20)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem21)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem22)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem23)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem24)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem25)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem26)
        Me.MenuItem17.Text = "Date Range"
        '
        'MenuItem19
        '
        Me.MenuItem19.Checked = True
        Me.MenuItem19.Text = "All Dates"
        '
        'MenuItem20
        '
        Me.MenuItem20.Text = "-"
        '
        'MenuItem21
        '
        Me.MenuItem21.Text = "Last One Week"
        '
        'MenuItem22
        '
        Me.MenuItem22.Text = "Last Two Weeks"
        '
        'MenuItem23
        '
        Me.MenuItem23.Text = "Month To Date"
        '
        'MenuItem24
        '
        Me.MenuItem24.Text = "Year To Date"
        '
        'MenuItem25
        '
        Me.MenuItem25.Text = "-"
        '
        'MenuItem26
        '
        Me.MenuItem26.Text = "Custom Dates..."
        '
        'MenuItem18
        '
        Me.MenuItem18.MenuItems.Add(Me.MenuItem27)
        Me.MenuItem18.MenuItems.Add(Me.MenuItem28)
        Me.MenuItem18.MenuItems.Add(Me.MenuItem29)
        Me.MenuItem18.MenuItems.Add(Me.MenuItem30)
        Me.MenuItem18.MenuItems.Add(Me.MenuItem31)
        Me.MenuItem18.MenuItems.Add(Me.MenuItem32)
        Me.MenuItem18.Text = "Entry Type"
        '
        'MenuItem27
        '
        Me.MenuItem27.Checked = True
        Me.MenuItem27.Text = "All Entries"
        '
        'MenuItem28
        '
        Me.MenuItem28.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Text = "Fuel Entries"
        '
        'MenuItem30
        '
        Me.MenuItem30.Text = "Repairs and Maintenance"
        '
        'MenuItem31
        '
        Me.MenuItem31.Text = "Trips"
        '
        'MenuItem32
        '
        Me.MenuItem32.Text = "Other Expenses"
        '
        'MenuItem33
        '
        Me.MenuItem33.Text = "-"
        '
        'MenuItem34
        '
        Me.MenuItem34.MenuItems.Add(Me.MenuItem35)
        Me.MenuItem34.MenuItems.Add(Me.MenuItem36)
        Me.MenuItem34.MenuItems.Add(Me.MenuItem37)
        Me.MenuItem34.MenuItems.Add(Me.MenuItem47)
        Me.MenuItem34.MenuItems.Add(Me.MenuItem48)
        Me.MenuItem34.Text = "Extras"
        '
        'MenuItem35
        '
        Me.MenuItem35.Text = "Options..."
        '
        'MenuItem36
        '
        Me.MenuItem36.Text = "-"
        '
        'MenuItem37
        '
        Me.MenuItem37.Text = "Manage Reminders..."
        '
        'MenuItem47
        '
        Me.MenuItem47.Text = "-"
        '
        'MenuItem48
        '
        Me.MenuItem48.Text = "Quick Statistics..."
        '
        'MenuItem38
        '
        Me.MenuItem38.Text = "-"
        '
        'MenuItem39
        '
        Me.MenuItem39.Text = "About"
        '
        'MenuItem40
        '
        Me.MenuItem40.Text = "-"
        '
        'MenuItem41
        '
        Me.MenuItem41.Text = "Exit"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ToolStripComboBox1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 28)
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.ToolStripComboBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStripComboBox1.Location = New System.Drawing.Point(87, 0)
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripComboBox1.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 28)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Columns.Add(Me.ch_date)
        Me.ListView1.Columns.Add(Me.ch_description)
        Me.ListView1.Columns.Add(Me.ch_odometer)
        Me.ListView1.Columns.Add(Me.ch_amount)
        Me.ListView1.Columns.Add(Me.ch_id)
        Me.ListView1.ContextMenu = Me.ContextMenu1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 28)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 240)
        Me.ListView1.SmallImageList = Me.ImageList2
        Me.ListView1.TabIndex = 2
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ch_date
        '
        Me.ch_date.Text = "Date"
        Me.ch_date.Width = 60
        '
        'ch_description
        '
        Me.ch_description.Text = "Description"
        Me.ch_description.Width = 60
        '
        'ch_odometer
        '
        Me.ch_odometer.Text = "Odometer"
        Me.ch_odometer.Width = 60
        '
        'ch_amount
        '
        Me.ch_amount.Text = "Amount"
        Me.ch_amount.Width = 60
        '
        'ch_id
        '
        Me.ch_id.Text = "ID"
        Me.ch_id.Width = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem42)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem43)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem44)
        '
        'MenuItem42
        '
        Me.MenuItem42.Text = "Edit..."
        '
        'MenuItem43
        '
        Me.MenuItem43.Text = "-"
        '
        'MenuItem44
        '
        Me.MenuItem44.Text = "Delete..."
        '
        'ImageList2
        '
        Me.ImageList2.Images.Clear()
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frm_Main"
        Me.Text = "Mobile Vehicle Admin"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ch_date As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch_description As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch_odometer As System.Windows.Forms.ColumnHeader
    Friend WithEvents ch_amount As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents ch_id As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ComboBox
End Class
End Namespace
