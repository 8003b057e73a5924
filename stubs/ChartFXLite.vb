' TEMP declarations (replaced by helper's file)
Namespace SoftwareFX.ChartFX.Lite
    Public Enum Gallery
        Lines
        Bar
        Area
        Scatter
        Pie
    End Enum
    <Flags> Public Enum COD
        Values = 1
        Remove = &H800
    End Enum
    Public Class Title
        Public Text As String
    End Class
    Public Class Axis
        Public Gridlines As Boolean
        Public Title As New Title
        Public Sub ResetScale()
        End Sub
    End Class
    Public Class Chart
        Inherits Control
        Public Gallery As Gallery
        Public Chart3D, PointLabels, Border, SerLegBox As Boolean
        Public LineStyle As Drawing2D.DashStyle
        Public LineWidth As Integer
        Public ReadOnly AxisX As New Axis, AxisY As New Axis
        Public Sub OpenData(ByVal t As COD, ByVal s As Integer, ByVal p As Integer)
        End Sub
        Public Sub CloseData(ByVal t As COD)
        End Sub
        Public Property Value(ByVal s As Integer, ByVal p As Integer) As Double
            Get
                Return 0
            End Get
            Set(ByVal v As Double)
            End Set
        End Property
        Public Property SerLeg(ByVal i As Integer) As String
            Get
                Return ""
            End Get
            Set(ByVal v As String)
            End Set
        End Property
    End Class
End Namespace
