Imports DevExpress.XtraCharts

''' <summary>The program's graph: a chart with shortcuts to its XY diagram's axes.</summary>
Public Class QuickGraph
    Inherits ChartControl

    Public ReadOnly Property AxisX As AxisX
        Get
            Return CType(Me.Diagram, XYDiagram).AxisX
        End Get
    End Property

    Public ReadOnly Property AxisY As AxisY
        Get
            Return CType(Me.Diagram, XYDiagram).AxisY
        End Get
    End Property

End Class

''' <summary>The program's trackbar.</summary>
Public Class RENVEVIATrackBar
    Inherits TrackBar
End Class
