<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FORMMDI
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TBR_Main = New System.Windows.Forms.ToolStrip
        Me.tb_ShowAllObjs = New System.Windows.Forms.ToolStripButton
        Me.TBR_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBR_Main
        '
        Me.TBR_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ShowAllObjs})
        Me.TBR_Main.Name = "TBR_Main"
        '
        'tb_ShowAllObjs
        '
        Me.tb_ShowAllObjs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tb_ShowAllObjs.Name = "tb_ShowAllObjs"
        Me.tb_ShowAllObjs.Text = "Show All"
        '
        'FORMMDI
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.TBR_Main)
        Me.IsMdiContainer = True
        Me.Name = "FORMMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TBR_Main.ResumeLayout(False)
        Me.TBR_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBR_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents tb_ShowAllObjs As System.Windows.Forms.ToolStripButton
End Class
