' Stand-in for DevExpress's chart control (DevExpress.XtraCharts). This small working stand-in draws
' line series on one XY diagram with GDI+: axes with numbered ticks and titles, chart titles and a
' legend of series names. (Mono's DataVisualization charting is not implemented, so it draws itself.)
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraCharts

  Public Class ChartControl
    Inherits Control

    Private Const Gap As Single = 8, Tick As Single = 4
    Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.Firebrick, Color.ForestGreen, Color.DarkOrange, Color.Purple, Color.Teal}
    Private Shared ReadOnly Img As New Bitmap(1, 1), Measurer As Graphics = Graphics.FromImage(Img)
    Private Shared ReadOnly TitleFont As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)
    Private ReadOnly XY As New XYDiagram(Me)
    Public ReadOnly Property Series As New SeriesCollection(Me)
    Public ReadOnly Property Titles As New ChartTitleCollection(Me)
    Public Event AxisScaleChanged As EventHandler(Of AxisScaleChangedEventArgs)

    Public Sub New()
      SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
      BackColor = Color.White
    End Sub

    ''' <summary>The XY diagram; Nothing while the chart holds no series.</summary>
    Public ReadOnly Property Diagram As Diagram
      Get
        Return If(Series.Count = 0, Nothing, XY)
      End Get
    End Property

    ''' <summary>Refits the automatic axis ranges to the data, and redraws.</summary>
    Friend Sub Changed()
      Dim Points = Series.SelectMany(Function(S) S.Points)
      XY.AxisX.WholeRange.Fit(Points.Select(Function(P) P.Argument))
      XY.AxisY.WholeRange.Fit(Points.Select(Function(P) P.Value))
      Invalidate()
    End Sub

    Friend Sub OnScaleChanged(ByVal A As Axis)
      RaiseEvent AxisScaleChanged(Me, New AxisScaleChangedEventArgs With {.Axis = A})
      Invalidate()
    End Sub

    Private Shared Function Measure(ByVal Text As String, ByVal F As Font) As SizeF
      Return Measurer.MeasureString(If(Text, ""), F)
    End Function

    ''' <summary>Round tick values along a range drawn over Length pixels, some 40 pixels apart.</summary>
    Private Shared Function Ticks(ByVal R As Range, ByVal Length As Single) As List(Of Double)
      Dim Lo = Math.Min(R.MinValue, R.MaxValue), Hi = Math.Max(R.MinValue, R.MaxValue), List As New List(Of Double)
      If Hi - Lo > 0 AndAlso Not Double.IsInfinity(Hi - Lo) Then
        Dim Raw = (Hi - Lo) / Math.Max(1, Length / 40), Scale = Math.Pow(10, Math.Floor(Math.Log10(Raw)))
        Dim StepSize = Scale * If(Raw / Scale <= 1, 1, If(Raw / Scale <= 2, 2, If(Raw / Scale <= 5, 5, 10)))
        Dim First = Math.Ceiling(Lo / StepSize - 0.000001), Digits = CInt(Math.Max(0, Math.Min(15, 1 - Math.Floor(Math.Log10(StepSize)))))
        For I = 0 To 100
          If (First + I) * StepSize > Hi + StepSize / 1000 Then Exit For
          List.Add(Math.Round((First + I) * StepSize, Digits))
        Next
      End If
      If List.Count = 0 Then List.Add(Lo)
      Return List
    End Function

    ''' <summary>The plot rectangle, inside the titles, axis labels and legend.</summary>
    Friend Function PlotArea() As RectangleF
      Dim AX = XY.AxisX, AY = XY.AxisY, Top = Gap + Measure("0", Font).Height / 2, Left = Gap, Right = Width - Gap
      For Each T In Titles
        Top += Measure(T.Text, If(T.Font, TitleFont)).Height
      Next
      Dim Bottom = Height - Gap - Measure("0", Font).Height - Tick - Measure(AX.Title.Text, If(AX.Title.Font, Font)).Height
      Left += Measure(AY.Title.Text, If(AY.Title.Font, Font)).Height + Tick
      Left += Ticks(AY.WholeRange, Bottom - Top).Max(Function(V) Measure(AY.Label.Format(V), Font).Width)
      If Series.Count > 0 Then Right -= Series.Max(Function(S) Measure(S.Name, Font).Width) + 24
      Right -= Measure(AX.Label.Format(AX.WholeRange.MaxValue), Font).Width / 2
      Return RectangleF.FromLTRB(Left, Top, Math.Max(Left + 1, Right), Math.Max(Top + 1, Bottom))
    End Function

    ''' <summary>Where (Argument, Value) is drawn in the plot rectangle P.</summary>
    Friend Function ToPixel(ByVal Argument As Double, ByVal Value As Double, ByVal P As RectangleF) As PointF
      Return New PointF(P.Left + Share(XY.AxisX.WholeRange, Argument) * P.Width, P.Bottom - Share(XY.AxisY.WholeRange, Value) * P.Height)
    End Function

    ' How far V lies along the range: 0 at MinValue, 1 at MaxValue (kept within drawable bounds).
    Private Shared Function Share(ByVal R As Range, ByVal V As Double) As Single
      Dim Span = If(R.MaxValue = R.MinValue, 1, R.MaxValue - R.MinValue)
      Return CSng(Math.Max(-1000, Math.Min(1000, (V - R.MinValue) / Span)))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      MyBase.OnPaint(e)
      Dim G = e.Graphics, Y = Gap
      For Each T In Titles
        Dim F = If(T.Font, TitleFont), Size = Measure(T.Text, F)
        G.DrawString(T.Text, F, Brushes.Black, (Width - Size.Width) / 2, Y)
        Y += Size.Height
      Next
      If Series.Count = 0 Then Return
      Dim P = PlotArea(), AX = XY.AxisX, AY = XY.AxisY
      For Each V In Ticks(AY.WholeRange, P.Height)
        Dim PY = ToPixel(0, V, P).Y, Text = AY.Label.Format(V), Size = Measure(Text, Font)
        G.DrawLine(Pens.Gainsboro, P.Left, PY, P.Right, PY)
        G.DrawLine(Pens.Black, P.Left - Tick, PY, P.Left, PY)
        G.DrawString(Text, Font, Brushes.Black, P.Left - Tick - Size.Width, PY - Size.Height / 2)
      Next
      For Each V In Ticks(AX.WholeRange, P.Width / 2)
        Dim PX = ToPixel(V, 0, P).X, Text = AX.Label.Format(V), Size = Measure(Text, Font)
        G.DrawLine(Pens.Gainsboro, PX, P.Top, PX, P.Bottom)
        G.DrawLine(Pens.Black, PX, P.Bottom, PX, P.Bottom + Tick)
        G.DrawString(Text, Font, Brushes.Black, PX - Size.Width / 2, P.Bottom + Tick)
      Next
      G.DrawRectangle(Pens.Black, P.X, P.Y, P.Width, P.Height)
      Dim TF = If(AX.Title.Font, Font), TS = Measure(AX.Title.Text, TF)
      G.DrawString(AX.Title.Text, TF, Brushes.Black, P.Left + (P.Width - TS.Width) / 2, Height - Gap - TS.Height)
      TF = If(AY.Title.Font, Font) : TS = Measure(AY.Title.Text, TF)
      G.TranslateTransform(Gap, P.Top + (P.Height + TS.Width) / 2)
      G.RotateTransform(-90)
      G.DrawString(AY.Title.Text, TF, Brushes.Black, 0, 0)
      G.ResetTransform()
      G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
      Y = P.Top
      ' Every series is drawn as a polyline in this stub, because Series here carries no view
      ' type; DevExpress draws each series by the view it is given.
      For I = 0 To Series.Count - 1
        Dim S = Series(I), H = Measure(S.Name, Font).Height
        Using Line As New Pen(Palette(I Mod Palette.Length), 2)
          Dim Pts = S.Points.Select(Function(Q) ToPixel(Q.Argument, Q.Value, P)).Where(Function(Q) Not Single.IsNaN(Q.X + Q.Y)).ToArray
          G.SetClip(RectangleF.Inflate(P, 1, 1))
          If Pts.Length > 1 Then G.DrawLines(Line, Pts) Else If Pts.Length = 1 Then G.DrawEllipse(Line, Pts(0).X - 2, Pts(0).Y - 2, 4, 4)
          G.ResetClip()
          G.DrawLine(Line, P.Right + Gap, Y + H / 2, P.Right + Gap + 12, Y + H / 2)
          G.DrawString(If(S.Name, ""), Font, Brushes.Black, P.Right + Gap + 14, Y)
        End Using
        Y += H
      Next
    End Sub

  End Class

  ''' <summary>A collection that redraws its chart when it changes, and ties each series or title to the chart.</summary>
  Public Class ChartCollection(Of T)
    Inherits Collection(Of T)
    Private ReadOnly Chart As Func(Of ChartControl)
    Friend Sub New(ByVal Chart As Func(Of ChartControl))
      Me.Chart = Chart
    End Sub
    ''' <summary>
    ''' Only inserting and clearing refit and redraw the chart in this stub, because removing or
    ''' replacing a series, point or title is not overridden; DevExpress updates the chart on those
    ''' changes as well.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As T)
      Tie(Item) : MyBase.InsertItem(Index, Item) : Chart()?.Changed()
    End Sub
    Protected Overrides Sub ClearItems()
      MyBase.ClearItems() : Chart()?.Changed()
    End Sub
    Private Sub Tie(ByVal Item As T)
      If TypeOf Item Is Series Then CType(CObj(Item), Series).Chart = Chart()
      If TypeOf Item Is ChartTitle Then CType(CObj(Item), ChartTitle).Chart = Chart()
    End Sub
  End Class

  Public Class SeriesCollection
    Inherits ChartCollection(Of Series)
    Friend Sub New(ByVal Chart As ChartControl)
      MyBase.New(Function() Chart)
    End Sub
  End Class

  Public Class ChartTitleCollection
    Inherits ChartCollection(Of ChartTitle)
    Friend Sub New(ByVal Chart As ChartControl)
      MyBase.New(Function() Chart)
    End Sub
  End Class

  Public Class Series
    Friend Chart As ChartControl
    Public Property Name As String
    Public ReadOnly Property Points As New SeriesPointCollection(Me)
    Public Sub New(ByVal Name As String)
      Me.Name = Name
    End Sub
  End Class

  Public Class SeriesPointCollection
    Inherits ChartCollection(Of SeriesPoint)
    Friend Sub New(ByVal Owner As Series)
      MyBase.New(Function() Owner.Chart)
    End Sub
  End Class

  Public Class SeriesPoint
    Public Property Argument As Double
    Public Property Value As Double
    Public Sub New(ByVal Argument As Double, ByVal Value As Double)
      Me.Argument = Argument
      Me.Value = Value
    End Sub
  End Class

  Public MustInherit Class Diagram
  End Class

  Public Class XYDiagram
    Inherits Diagram
    Private ReadOnly Chart As ChartControl
    Public ReadOnly Property AxisX As New AxisX
    Public ReadOnly Property AxisY As New AxisY
    Friend Sub New(ByVal Chart As ChartControl)
      Me.Chart = Chart
      For Each A As Axis In {AxisX, AxisY}
        A.Chart = Chart : A.Title.Chart = Chart
      Next
    End Sub
    ''' <summary>The control pixel (client coordinates) where the data point is drawn.</summary>
    Public Function DiagramToPoint(ByVal Argument As Double, ByVal Value As Double) As ControlCoordinates
      Return New ControlCoordinates With {.Point = Point.Round(Chart.ToPixel(Argument, Value, Chart.PlotArea()))}
    End Function
  End Class

  Public Class Axis
    Friend Chart As ChartControl
    Public ReadOnly Property WholeRange As New Range(Me)
    Public ReadOnly Property Title As New AxisTitle
    Public ReadOnly Property Label As New AxisLabel
  End Class

  Public Class AxisX : Inherits Axis : End Class
  Public Class AxisY : Inherits Axis : End Class

  ''' <summary>An axis range: from the data while Auto; setting a bound fixes it.</summary>
  Public Class Range
    Private ReadOnly Owner As Axis
    Private Lo As Double = 0, Hi As Double = 1, IsAuto As Boolean = True
    Friend Sub New(ByVal Owner As Axis)
      Me.Owner = Owner
    End Sub
    Public ReadOnly Property MinValue As Double
      Get
        Return Lo
      End Get
    End Property
    Public ReadOnly Property MaxValue As Double
      Get
        Return Hi
      End Get
    End Property
    ''' <summary>True: the range comes from the data (setting True returns to it).</summary>
    Public WriteOnly Property Auto As Boolean
      Set(ByVal Value As Boolean)
        ' Auto can only be set in this stub; DevExpress's Range.Auto can also be read.
        IsAuto = Value
        If Value Then Owner.Chart?.Changed()
      End Set
    End Property
    Public Sub SetMinMaxValues(ByVal Min As Double, ByVal Max As Double)
      IsAuto = False
      Apply(Min, Max)
    End Sub
    ''' <summary>While Auto, takes the min..max of the data (0..1 without data; widened by 1 when equal).</summary>
    Friend Sub Fit(ByVal Values As IEnumerable(Of Double))
      If Not IsAuto Then Return
      Dim V = Values.Where(Function(X) Not Double.IsNaN(X) AndAlso Not Double.IsInfinity(X)).DefaultIfEmpty(0.5).ToList
      If V.Min = V.Max Then Apply(V.Min - 0.5, V.Max + 0.5) Else Apply(V.Min, V.Max)
    End Sub
    Private Sub Apply(ByVal Min As Double, ByVal Max As Double)
      If Min = Lo AndAlso Max = Hi Then Return
      Lo = Min : Hi = Max
      Owner.Chart?.OnScaleChanged(Owner)
    End Sub
  End Class

  Public Class ControlCoordinates
    Public Property Point As Point
  End Class

  Public Class ChartTitle
    Friend Chart As ChartControl
    Private mText As String = "", mFont As Font
    Public Property Text As String
      Get
        Return mText
      End Get
      Set(ByVal Value As String)
        mText = If(Value, "") : Chart?.Invalidate()
      End Set
    End Property
    ''' <summary>Nothing: the chart's default font.</summary>
    Public Property Font As Font
      Get
        Return mFont
      End Get
      Set(ByVal Value As Font)
        mFont = Value : Chart?.Invalidate()
      End Set
    End Property
  End Class

  Public Class AxisTitle : Inherits ChartTitle : End Class

  Public Class AxisLabel
    ''' <summary>"{V}" or "{V:format}" (a .NET numeric format, e.g. "{V:F2}"): the tick labels' text.</summary>
    Public Property TextPattern As String = "{V}"

    Friend Function Format(ByVal V As Double) As String
      Return String.Format(If(TextPattern, "{V}").Replace("{V", "{0"), V)
    End Function
  End Class

  Public Class AxisScaleChangedEventArgs
    Inherits EventArgs
    Public Property Axis As Axis
  End Class

End Namespace
