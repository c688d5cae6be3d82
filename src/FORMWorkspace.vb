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

End Class
