<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FORMMenus
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MNU_Main = New System.Windows.Forms.MenuStrip
        Me.MNU_File = New System.Windows.Forms.ToolStripMenuItem("&File")
        Me.MNU_File_New = New System.Windows.Forms.ToolStripMenuItem("&New")
        Me.MNU_File_Open = New System.Windows.Forms.ToolStripMenuItem("&Open...")
        Me.MNU_File_Exit = New System.Windows.Forms.ToolStripMenuItem("E&xit")
        Me.MNU_Analysis = New System.Windows.Forms.ToolStripMenuItem("&Analysis")
        Me.MNU_Analysis_TransientCheckpoints = New System.Windows.Forms.ToolStripMenuItem("Transient &Checkpoints...")
        Me.MNU_Database = New System.Windows.Forms.ToolStripMenuItem("&Database")
        Me.MNU_Database_ShowContents = New System.Windows.Forms.ToolStripMenuItem("Show &Contents...")
        Me.MNU_Help = New System.Windows.Forms.ToolStripMenuItem("&Help")
        Me.MNU_Help_Keyboard = New System.Windows.Forms.ToolStripMenuItem("&Keyboard Shortcuts...")
        Me.MNU_Help_Support = New System.Windows.Forms.ToolStripMenuItem("&Support...")
        Me.tb_Help_HowtoOrder = New System.Windows.Forms.ToolStripMenuItem("How to &Order")
        Me.tb_Help_ChangeDemoOption = New System.Windows.Forms.ToolStripMenuItem("&Change Demo Option")
        Me.MNU_Help_About = New System.Windows.Forms.ToolStripMenuItem("&About...")
        Me.MNU_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'MNU_Main
        '
        Me.MNU_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_File, Me.MNU_Analysis, Me.MNU_Database, Me.MNU_Help})
        Me.MNU_Main.Name = "MNU_Main"
        Me.MNU_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_File_New, Me.MNU_File_Open, Me.MNU_File_Exit})
        Me.MNU_Analysis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_Analysis_TransientCheckpoints})
        Me.MNU_Database.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_Database_ShowContents})
        Me.MNU_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_Help_Keyboard, Me.MNU_Help_Support, Me.tb_Help_HowtoOrder, Me.tb_Help_ChangeDemoOption, Me.MNU_Help_About})
        '
        'FORMMenus
        '
        Me.Controls.Add(Me.MNU_Main)
        Me.MainMenuStrip = Me.MNU_Main
        Me.Name = "FORMMenus"
        Me.MNU_Main.ResumeLayout(False)
        Me.MNU_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MNU_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents MNU_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_File_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_File_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Analysis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Analysis_TransientCheckpoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Database As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Database_ShowContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Help_Keyboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Help_Support As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_Help_HowtoOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_Help_ChangeDemoOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Help_About As System.Windows.Forms.ToolStripMenuItem
End Class
