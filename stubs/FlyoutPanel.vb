' Stand-in for DevExpress's flyout panel (DevExpress.Utils.FlyoutPanel, and the PanelControl it
' grows from): a panel that pops up beside its owner control and hides again. This small working
' stand-in moves itself onto the owner's form and shows there; it draws no beak and does not animate.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils.Win

Namespace DevExpress.XtraEditors

  Public Class PanelControl
    Inherits Panel
  End Class

End Namespace

Namespace DevExpress.Utils.Win

  ''' <summary>Where a flyout panel shows, beside its owner control.</summary>
  Public Enum PopupToolWindowAnchor
    Manual
    Left
    Top
    Right
    Bottom
    TopLeft
  End Enum

End Namespace

Namespace DevExpress.Utils

  Public Delegate Sub FlyoutPanelEventHandler(ByVal sender As Object, ByVal e As FlyoutPanelEventArgs)

  Public Class FlyoutPanelEventArgs
    Inherits EventArgs
  End Class

  Public Class FlyoutPanelOptions
    Public Property AnchorType As PopupToolWindowAnchor
  End Class

  Public Class FlyoutPanel
    Inherits XtraEditors.PanelControl

    Public Property OwnerControl As Control
    Public ReadOnly Property Options As New FlyoutPanelOptions
    Public ReadOnly Property IsPopupOpen As Boolean

    Public Event Showing As FlyoutPanelEventHandler
    Public Event Shown As FlyoutPanelEventHandler
    Public Event Hiding As FlyoutPanelEventHandler
    Public Event Hidden As FlyoutPanelEventHandler

    Public Sub New()
      Visible = False
    End Sub

    ''' <summary>Shows the panel beside OwnerControl (as Options.AnchorType says), inside its form.</summary>
    Public Sub ShowBeakForm(Optional ByVal Immediate As Boolean = False)
      RaiseEvent Showing(Me, New FlyoutPanelEventArgs)
      Dim Host As Control = If(OwnerControl Is Nothing, Parent, OwnerControl.FindForm)
      If Host IsNot Nothing Then
        If Parent IsNot Host Then Host.Controls.Add(Me)
        Dim X = Left, Y = Top
        If OwnerControl IsNot Nothing AndAlso OwnerControl.Parent IsNot Nothing Then
          ' The owner's bounds in the host's client coordinates; beside it, centred on its middle.
          Dim O = Host.RectangleToClient(OwnerControl.Parent.RectangleToScreen(OwnerControl.Bounds))
          Dim CX = O.Left + (O.Width - Width) \ 2, CY = O.Top + (O.Height - Height) \ 2
          Select Case Options.AnchorType
            Case PopupToolWindowAnchor.Left : X = O.Left - Width : Y = CY
            Case PopupToolWindowAnchor.Right : X = O.Right : Y = CY
            Case PopupToolWindowAnchor.Top : X = CX : Y = O.Top - Height
            Case PopupToolWindowAnchor.Bottom : X = CX : Y = O.Bottom
            Case PopupToolWindowAnchor.TopLeft : X = O.Left : Y = O.Top - Height
          End Select
        End If
        Dim Room = Host.ClientSize
        Location = New Point(Math.Max(0, Math.Min(X, Room.Width - Width)), Math.Max(0, Math.Min(Y, Room.Height - Height)))
      End If
      BringToFront()
      Visible = True
      _IsPopupOpen = True
      RaiseEvent Shown(Me, New FlyoutPanelEventArgs)
    End Sub

    ''' <summary>Hides the panel when it is open.</summary>
    Public Sub HideBeakForm(Optional ByVal Immediate As Boolean = False)
      If Not IsPopupOpen Then Return
      RaiseEvent Hiding(Me, New FlyoutPanelEventArgs)
      Visible = False
      _IsPopupOpen = False
      RaiseEvent Hidden(Me, New FlyoutPanelEventArgs)
    End Sub

  End Class

End Namespace
