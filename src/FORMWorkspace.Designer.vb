<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FORMWorkspace
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DiagramWS = New DiagramWorkspace
        Me.SuspendLayout()
        '
        'DiagramWS
        '
        Me.DiagramWS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DiagramWS.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.DiagramWS.IntegralHeight = False
        Me.DiagramWS.Name = "DiagramWS"
        '
        'FORMWorkspace
        '
        Me.ClientSize = New System.Drawing.Size(700, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.DiagramWS)
        Me.Name = "FORMWorkspace"
        Me.Text = "Workspace"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DiagramWS As DiagramWorkspace
End Class
