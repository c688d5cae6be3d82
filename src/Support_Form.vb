''' <summary>
''' Clicking the support link opens the link's own text through LaunchApp.
''' </summary>
Public Class Support_Form

    Private Sub LNK_Support_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LNK_Support.LinkClicked
        Call LaunchApp(Me.LNK_Support.Text, 1, False, "")
    End Sub

End Class
