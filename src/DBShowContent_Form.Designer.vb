<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBShowContent_Form
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CMB_Database = New System.Windows.Forms.ComboBox
        Me.LBL_DBName = New System.Windows.Forms.Label
        Me.LBL_DBFileName = New System.Windows.Forms.Label
        Me.LST_Records = New System.Windows.Forms.ListBox
        Me.BTN_Show = New System.Windows.Forms.Button
        Me.BTN_Print = New System.Windows.Forms.Button
        Me.BTN_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CMB_Database
        '
        Me.CMB_Database.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Database.Location = New System.Drawing.Point(12, 12)
        Me.CMB_Database.Name = "CMB_Database"
        Me.CMB_Database.Size = New System.Drawing.Size(560, 21)
        '
        'LBL_DBName
        '
        Me.LBL_DBName.Location = New System.Drawing.Point(12, 42)
        Me.LBL_DBName.Name = "LBL_DBName"
        Me.LBL_DBName.Size = New System.Drawing.Size(560, 18)
        '
        'LBL_DBFileName
        '
        Me.LBL_DBFileName.Location = New System.Drawing.Point(12, 62)
        Me.LBL_DBFileName.Name = "LBL_DBFileName"
        Me.LBL_DBFileName.Size = New System.Drawing.Size(560, 18)
        '
        'LST_Records
        '
        Me.LST_Records.Location = New System.Drawing.Point(12, 86)
        Me.LST_Records.Name = "LST_Records"
        Me.LST_Records.Size = New System.Drawing.Size(560, 260)
        '
        'BTN_Show
        '
        Me.BTN_Show.Enabled = False
        Me.BTN_Show.Location = New System.Drawing.Point(12, 356)
        Me.BTN_Show.Name = "BTN_Show"
        Me.BTN_Show.Size = New System.Drawing.Size(90, 26)
        Me.BTN_Show.Text = "&Show"
        '
        'BTN_Print
        '
        Me.BTN_Print.Enabled = False
        Me.BTN_Print.Location = New System.Drawing.Point(110, 356)
        Me.BTN_Print.Name = "BTN_Print"
        Me.BTN_Print.Size = New System.Drawing.Size(90, 26)
        Me.BTN_Print.Text = "&Print..."
        '
        'BTN_Close
        '
        Me.BTN_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Close.Location = New System.Drawing.Point(482, 356)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(90, 26)
        Me.BTN_Close.Text = "Close"
        '
        'DBShowContent_Form
        '
        Me.CancelButton = Me.BTN_Close
        Me.ClientSize = New System.Drawing.Size(584, 394)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CMB_Database, Me.LBL_DBName, Me.LBL_DBFileName, Me.LST_Records, Me.BTN_Show, Me.BTN_Print, Me.BTN_Close})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DBShowContent_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Contents"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMB_Database As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_DBName As System.Windows.Forms.Label
    Friend WithEvents LBL_DBFileName As System.Windows.Forms.Label
    Friend WithEvents LST_Records As System.Windows.Forms.ListBox
    Friend WithEvents BTN_Show As System.Windows.Forms.Button
    Friend WithEvents BTN_Print As System.Windows.Forms.Button
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
End Class
