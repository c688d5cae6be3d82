' Stand-in for ComponentOne's classic FlexGrid (C1.Win.C1FlexGrid.Classic.C1FlexGridClassic), a grid
' addressed by row and column numbers. This small working stand-in hands the grid on to the
' framework's DataGridView. Classic numbering: row 0 is the fixed header row (the column headers),
' rows 1..Rows-1 are the data rows (DataGridView row r-1).
Imports System.Reflection
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid.Classic

  Public Class C1FlexGridClassic
    Inherits DataGridView

    Public Sub New()
      RowHeadersVisible = False
      AllowUserToAddRows = False
      AllowUserToDeleteRows = False
    End Sub

    ''' <summary>Row count, the header row included; setting it adds or removes data rows.</summary>
    Public Shadows Property Rows As Integer
      Get
        Return MyBase.Rows.Count + 1
      End Get
      Set(ByVal Value As Integer)
        Dim DataRows = Math.Max(0, Value - 1)
        If MyBase.Rows.Count < DataRows Then MyBase.Rows.Add(DataRows - MyBase.Rows.Count)
        If MyBase.Rows.Count = DataRows Then Return
        Do While MyBase.Rows.Count > DataRows
          MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
        Loop
        TopRow = TopRow ' scrolls back onto the rows left (Mono's grid may stay past them)
      End Set
    End Property

    ''' <summary>Column count, set once before the rows; setting it adds plain text columns (not sortable).</summary>
    Public WriteOnly Property Cols As Integer
      Set(ByVal Value As Integer)
        Do While ColumnCount < Value
          Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable})
        Loop
      End Set
    End Property

    ''' <summary>A cell's text ("" when empty); row 0 is the header text.</summary>
    Public Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
      Get
        If Row = 0 Then Return Columns(Col).HeaderText
        Return Convert.ToString(MyBase.Rows(Row - 1).Cells(Col).Value)
      End Get
      Set(ByVal Value As String)
        If Row = 0 Then Columns(Col).HeaderText = Value Else MyBase.Rows(Row - 1).Cells(Col).Value = Value
      End Set
    End Property

    ''' <summary>The first data row shown (0 when there are none); setting it scrolls, as far as the rows go.</summary>
    Public Property TopRow As Integer
      Get
        ' From the scroll offset: Mono's DataGridView does not keep FirstDisplayedScrollingRowIndex up to date.
        Dim Offset = If(VerticalScrollBar.Visible, VerticalScrollBar.Value, 0), I = 0
        Do While I < LastTop() AndAlso Offset >= MyBase.Rows(I).Height
          Offset -= MyBase.Rows(I).Height : I += 1
        Loop
        Return If(MyBase.Rows.Count = 0, 0, I + 1)
      End Get
      Set(ByVal Value As Integer)
        If MyBase.Rows.Count = 0 Then Return
        Dim Top = Math.Max(0, Math.Min(Value - 1, LastTop())), Offset = 0
        For I = 0 To Top - 1
          Offset += MyBase.Rows(I).Height
        Next
        FirstDisplayedScrollingRowIndex = Top
        ' Mono's grid scrolls only on its scroll bar's Scroll event, so the bar is moved and the event raised.
        VerticalScrollBar.Value = Math.Max(VerticalScrollBar.Minimum, Math.Min(Offset, VerticalScrollBar.Maximum))
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(VerticalScrollBar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, VerticalScrollBar.Value)})
      End Set
    End Property

    ''' <summary>The wheel is left to the form's handler: the grid raises this and does not scroll by itself.</summary>
    Public Shadows Event MouseWheel As MouseEventHandler

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
      RaiseEvent MouseWheel(Me, e)
    End Sub

    ''' <summary>The last data row fully shown (0 when there are none).</summary>
    Public ReadOnly Property BottomRow As Integer
      Get
        Return Math.Max(0, TopRow + RowsFitting(TopRow - 1, 1) - 1)
      End Get
    End Property

    ' How many rows, from index First on (Direction 1) or back (-1), fit whole in the rows' space.
    Private Function RowsFitting(ByVal First As Integer, ByVal Direction As Integer) As Integer
      Dim Room = ClientSize.Height - If(ColumnHeadersVisible, ColumnHeadersHeight, 0) - If(HorizontalScrollBar.Visible, HorizontalScrollBar.Height, 0)
      Dim I = First
      Do While I >= 0 AndAlso I < MyBase.Rows.Count AndAlso Room >= MyBase.Rows(I).Height
        Room -= MyBase.Rows(I).Height : I += Direction
      Loop
      Return Math.Abs(I - First)
    End Function

    ' The lowest row index that can be scrolled to the top (the last row then shows whole).
    Private Function LastTop() As Integer
      Return Math.Max(0, MyBase.Rows.Count - Math.Max(1, RowsFitting(MyBase.Rows.Count - 1, -1)))
    End Function

  End Class

End Namespace
