<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Support_Form
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LBL_Support = New System.Windows.Forms.Label
        Me.LNK_Support = New System.Windows.Forms.LinkLabel
        Me.BTN_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LBL_Support
        '
        Me.LBL_Support.Location = New System.Drawing.Point(12, 12)
        Me.LBL_Support.Name = "LBL_Support"
        Me.LBL_Support.Size = New System.Drawing.Size(400, 60)
        Me.LBL_Support.Text = "Questions about this demo, the examples or ordering are answered by RENVEVIA and its Channel Partners. Visit:"
        '
        'LNK_Support
        '
        Me.LNK_Support.Location = New System.Drawing.Point(12, 76)
        Me.LNK_Support.Name = "LNK_Support"
        Me.LNK_Support.Size = New System.Drawing.Size(400, 20)
        Me.LNK_Support.Text = "https://www.renvevia.com"
        '
        'BTN_Close
        '
        Me.BTN_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Close.Location = New System.Drawing.Point(322, 108)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(90, 26)
        Me.BTN_Close.Text = "Close"
        '
        'Support_Form
        '
        Me.CancelButton = Me.BTN_Close
        Me.ClientSize = New System.Drawing.Size(424, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_Support, Me.LNK_Support, Me.BTN_Close})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Support_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Support"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBL_Support As System.Windows.Forms.Label
    Friend WithEvents LNK_Support As System.Windows.Forms.LinkLabel
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
End Class
