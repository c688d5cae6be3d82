Public Class FORMWorkspace
End Class

''' <summary>
''' The workspace diagram: lists the open model, one line per junction and per pipe.
''' </summary>
Public Class DiagramWorkspace
    Inherits ListBox

    Friend Sub RENVEVIAClear()
        Me.Items.Clear()
    End Sub

    Friend Sub ShowModel()
        Me.BeginUpdate()
        Me.Items.Clear()
        For JIndex As Integer = 1 To MaxJctIndex
            With JctObj(JIndex)
                Me.Items.Add(String.Format("J{0,-4} Type {1,-3} {2}", .JctIndex, .JctType, .JctName))
            End With
        Next
        For PIndex As Integer = 1 To MaxPipeIndex
            With PipeObj(PIndex)
                Me.Items.Add(String.Format("P{0,-4} J{1} -> J{2}   {3} {4}", PIndex, .UpJct, .DnJct, .Wavespeed, .WavespeedUnits))
            End With
        Next
        Me.EndUpdate()
    End Sub

    ''' <summary>A double-click on a pump opens its four quadrant data.</summary>
    Private Sub DiagramWorkspace_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        Dim JIndex As Integer = Me.SelectedIndex + 1
        If JIndex < 1 OrElse JIndex > MaxJctIndex OrElse JctObj(JIndex).JctType <> 8 Then Exit Sub
        Using PumpForm As New FourQuadDataEntry_Form(JctObj(JIndex))
            PumpForm.ShowDialog(Me.FindForm)
        End Using
    End Sub

End Class
