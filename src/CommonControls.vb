Module CommonControls

    ''' <summary>Selects Combo's item with this text. The flags are False at every call and change nothing.</summary>
    Friend Sub Change_ComboBox_ListIndex(ByVal Combo As ComboBox, ByVal Text As String, ByVal Flag1 As Boolean, ByVal Flag2 As Boolean, ByVal Flag3 As Boolean)
        Combo.SelectedIndex = Combo.FindStringExact(Text)
    End Sub


    ''' <summary>Keeps a graph's axis labels readable: the wider the axis range, the fewer decimals.</summary>
    Friend Sub QuickGraphAxisChangedEvent(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.AxisScaleChangedEventArgs)
        Dim Span As Double = Math.Abs(e.Axis.WholeRange.MaxValue - e.Axis.WholeRange.MinValue)
        e.Axis.Label.TextPattern = "{V:F" & If(Span >= 100, 0, If(Span >= 10, 1, If(Span >= 1, 2, 3))) & "}"
    End Sub

    ''' <summary>Puts the graph's picture on the clipboard.</summary>
    Friend Sub CopyGraph(ByVal Graph As QuickGraph)
        Dim Picture As New Bitmap(Graph.Width, Graph.Height) 'the clipboard keeps it
        Graph.DrawToBitmap(Picture, New Rectangle(Point.Empty, Graph.Size))
        Clipboard.SetImage(Picture)
    End Sub

    ''' <summary>
    ''' Puts the graph's series on the clipboard as tab-separated text: for each series its name,
    ''' the axis titles and its points.
    ''' </summary>
    Friend Sub CopyGraphData(ByVal Graph As QuickGraph, ByVal Title As String)
        Dim Text As New System.Text.StringBuilder
        For Each Curve As DevExpress.XtraCharts.Series In Graph.Series
            Text.AppendLine(Curve.Name)
            Text.AppendLine(Graph.AxisX.Title.Text & vbTab & Graph.AxisY.Title.Text)
            For Each P As DevExpress.XtraCharts.SeriesPoint In Curve.Points
                Text.AppendLine(P.Argument.ToString("G6", Globalization.CultureInfo.InvariantCulture) & vbTab & P.Value.ToString("G6", Globalization.CultureInfo.InvariantCulture))
            Next
            Text.AppendLine()
        Next
        Clipboard.SetText(Text.ToString)
    End Sub

End Module
