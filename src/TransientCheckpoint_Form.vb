''' <summary>Analysis > Transient Checkpoints: the checkpoint panel built from the given settings; OK stores it.</summary>
Public Class TransientCheckpoint_Form

    Friend Sub New(ByVal Data As AnalysisSetup.TransientData)
        Me.PNL_Checkpoint = New AS_TransientCheckpointUC(Data)
        Call InitializeComponent()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_OK.Click
        Call Me.PNL_Checkpoint.TransferData()
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
