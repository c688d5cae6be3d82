<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransientCheckpoint_Form
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PNL_Checkpoint (made by New from the settings)
        '
        Me.PNL_Checkpoint.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Checkpoint.Name = "PNL_Checkpoint"
        Me.PNL_Checkpoint.Size = New System.Drawing.Size(640, 288)
        '
        'BTN_OK
        '
        Me.BTN_OK.Location = New System.Drawing.Point(440, 292)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(90, 26)
        Me.BTN_OK.Text = "OK"
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Location = New System.Drawing.Point(536, 292)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(90, 26)
        Me.BTN_Cancel.Text = "Cancel"
        '
        'TransientCheckpoint_Form
        '
        Me.AcceptButton = Me.BTN_OK
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(640, 330)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PNL_Checkpoint, Me.BTN_OK, Me.BTN_Cancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TransientCheckpoint_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transient Checkpoints"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_Checkpoint As AS_TransientCheckpointUC
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
End Class
