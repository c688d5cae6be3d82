Namespace Global.CommonGUI

    ''' <summary>An entry of an AFTComboBox: the text it shows and the value it stands for.</summary>
    Public Class AFTListItem
        Public Text As String
        Public Value As Integer

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A pick list whose entries carry a name text and a value.</summary>
    Public Class AFTComboBox
        Inherits ComboBox

        Private Quiet As Boolean

        Public Sub New()
            Me.DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Sub BindStart()
            Me.BeginUpdate()
        End Sub

        Public Sub BindEnd()
            Me.EndUpdate()
        End Sub

        Public Sub AFTListAdd(ByVal Text As String, ByVal Value As Integer)
            Me.Items.Add(New AFTListItem With {.Text = Text, .Value = Value})
        End Sub

        ''' <summary>Selects the entry with this value; SelectedIndexChanged is raised only when RaiseChange is True.</summary>
        Public Sub AFTListSetSelectedItem(ByVal Value As Integer, ByVal RaiseChange As Boolean)
            Call SelectIndex(Me.Items.Cast(Of AFTListItem).ToList.FindIndex(Function(I) I.Value = Value), RaiseChange)
        End Sub

        ''' <summary>Selects the entry with this text; SelectedIndexChanged is raised only when RaiseChange is True.</summary>
        Public Sub AFTListSetSelectedItem(ByVal Text As String, ByVal RaiseChange As Boolean)
            Call SelectIndex(Me.FindStringExact(Text), RaiseChange)
        End Sub

        '...a value or text that the list does not hold leaves the selection as it is...
        Private Sub SelectIndex(ByVal Index As Integer, ByVal RaiseChange As Boolean)
            If Index < 0 Then Exit Sub
            Quiet = Not RaiseChange
            Me.SelectedIndex = Index
            Quiet = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            If Not Quiet Then MyBase.OnSelectedIndexChanged(e)
        End Sub

        Public Function AFTListSelectedValue() As Integer
            Return CType(Me.SelectedItem, AFTListItem).Value
        End Function

        Public Function AFTListSelectedNameText() As String
            Return CType(Me.SelectedItem, AFTListItem).Text
        End Function
    End Class

    ''' <summary>An AFTComboBox that holds a unit list.</summary>
    Public Class AFTUnitComboBox
        Inherits AFTComboBox
    End Class

    ''' <summary>
    ''' A panel under a header button that shows Caption and the image of its state. A click on the
    ''' header expands the panel to ExpandedHeight or collapses it to the header (and its border).
    ''' </summary>
    Public Class AFTPanelXpand
        Inherits Panel

        Public Event PanelExpanded()
        Public Event PanelContracted()

        Private WithEvents Header As New Button With {.Dock = DockStyle.Top, .TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleRight}
        Private Expanded As Boolean

        'the designer sets these to values that need nothing more: no borders, the header filled by its button, no height limits
        Public Property BorderTop As Boolean
        Public Property BorderBottom As Boolean
        Public Property BorderLeft As Boolean
        Public Property BorderRight As Boolean
        Public Property BorderUnderHeader As Boolean
        Public Property BorderColor As Color
        Public Property ExpandToFillContainer As Boolean
        Public Property FillHeaderWithButton As Boolean = True
        Public Property HasHeader As Boolean = True
        Public Property HeightMax As Integer
        Public Property HeightMin As Integer
        Public Property ExpandedHeight As Integer
        Public Property CollapsedImage As Image
        Public Property ExpandedImage As Image

        Public Sub New()
            'scaled down, the header stays tall enough to show its caption
            Header.MinimumSize = New Size(0, Header.PreferredSize.Height)
            Me.Controls.Add(Header)
        End Sub

        Public Property Caption As String
            Get
                Return Header.Text
            End Get
            Set(ByVal Value As String)
                Header.Text = Value
            End Set
        End Property

        Public Property HeaderHeight As Integer
            Get
                Return Header.Height
            End Get
            Set(ByVal Value As Integer)
                Header.Height = Value
            End Set
        End Property

        Public Property IsExpanded As Boolean
            Get
                Return Expanded
            End Get
            Set(ByVal Value As Boolean)
                Expanded = Value
                Header.Image = If(Expanded, ExpandedImage, CollapsedImage)
                Me.Height = If(Expanded, ExpandedHeight, HeaderHeight + Me.Height - Me.ClientSize.Height)
                If Expanded Then RaiseEvent PanelExpanded() Else RaiseEvent PanelContracted()
            End Set
        End Property

        Private Sub Header_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Header.Click
            IsExpanded = Not IsExpanded
        End Sub

        ''' <summary>The expanded height scales with the panel (the header, a child, scales itself).</summary>
        Protected Overrides Sub ScaleControl(ByVal Factor As SizeF, ByVal Specified As BoundsSpecified)
            ExpandedHeight = CInt(ExpandedHeight * Factor.Height)
            MyBase.ScaleControl(Factor, Specified)
        End Sub
    End Class

    ''' <summary>Marks controls whose entry is not valid.</summary>
    Public NotInheritable Class Graphics

        Private Shared ReadOnly Icon As New Bitmap(SystemIcons.Warning.ToBitmap, 16, 16)

        ''' <summary>Puts a warning icon with Text as its tooltip beside C, on the side Direction names; once per control.</summary>
        Public Shared Sub ShowControlUndefinedIcon(ByVal C As Control, ByVal Direction As ArrowDirection, ByVal Tip As ToolTip, ByVal Text As String)
            Dim Mark As Control = C.Parent.Controls(C.Name & "_Undefined")
            If Mark Is Nothing Then
                Dim At As New Point(C.Left + (C.Width - 16) \ 2, C.Top + (C.Height - 16) \ 2)
                Select Case Direction
                    Case ArrowDirection.Left : At.X = C.Left - 18
                    Case ArrowDirection.Right : At.X = C.Right + 2
                    Case ArrowDirection.Up : At.Y = C.Top - 18
                    Case ArrowDirection.Down : At.Y = C.Bottom + 2
                End Select
                Mark = New PictureBox With {.Name = C.Name & "_Undefined", .Image = Icon, .Bounds = New Rectangle(At, Icon.Size)}
                C.Parent.Controls.Add(Mark)
                Mark.BringToFront()
            End If
            Tip.SetToolTip(Mark, Text)
        End Sub

        Public Shared Sub HideControlUndefinedIcon(ByVal C As Control)
            Dim Mark As Control = C.Parent.Controls(C.Name & "_Undefined")
            If Mark IsNot Nothing Then Mark.Dispose()
        End Sub

    End Class

End Namespace
