' Stand-in for the QSS Windows Forms components (ExtendedListView, ExtendedColumnHeader, Line) that the
' program's forms were designed with: plain Windows Forms controls with the members the forms use.
Namespace QSS.Components.Windows.Forms

    ''' <summary>A ListView in details view that the main window fills with the log book entries.</summary>
    Public Class ExtendedListView
        Inherits System.Windows.Forms.ListView

        Public Sub New()
            View = System.Windows.Forms.View.Details
            FullRowSelect = True
        End Sub
    End Class

    ''' <summary>A column header of an ExtendedListView.</summary>
    Public Class ExtendedColumnHeader
        Inherits System.Windows.Forms.ColumnHeader
    End Class

    ''' <summary>A horizontal separator line, drawn flat or sunken (Draw3D).</summary>
    Public Class Line
        Inherits System.Windows.Forms.Control

        Private _draw3D As Boolean
        Private _lineWidth As Integer = 1

        Public Property Draw3D() As Boolean
            Get
                Return _draw3D
            End Get
            Set(ByVal value As Boolean)
                _draw3D = value
                Invalidate()
            End Set
        End Property

        Public Property LineWidth() As Integer
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Integer)
                _lineWidth = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim y As Integer = Height \ 2
            If _draw3D Then
                Using dark As New Pen(SystemColors.ControlDark, _lineWidth), light As New Pen(SystemColors.ControlLightLight, _lineWidth)
                    e.Graphics.DrawLine(dark, 0, y - 1, Width, y - 1)
                    e.Graphics.DrawLine(light, 0, y - 1 + _lineWidth, Width, y - 1 + _lineWidth)
                End Using
            Else
                Using p As New Pen(ForeColor, _lineWidth)
                    e.Graphics.DrawLine(p, 0, y, Width, y)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
