<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AS_TransientCheckpointUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CHK_CheckpointWriteAtEndOfRun = New System.Windows.Forms.CheckBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTN_AppDefaults = New System.Windows.Forms.Button
        Me.Xpand_DiagnosticCheckpoints = New CommonGUI.AFTPanelXpand
        Me.BTN_DiagCheckpointHelp = New System.Windows.Forms.Button
        Me.CMB_FinalSteps = New CommonGUI.AFTComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CMB_CheckpointSpecifiedTimeUnits = New CommonGUI.AFTUnitComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CMB_PeriodicSteps = New CommonGUI.AFTComboBox
        Me.TXT_CheckpointSpecifiedFinalStepCount = New System.Windows.Forms.TextBox
        Me.TXT_CheckpointSpecifiedStepInterval = New System.Windows.Forms.TextBox
        Me.TXT_CheckpointSpecifiedStep = New System.Windows.Forms.TextBox
        Me.TXT_CheckpointOnErrorFileLimit = New System.Windows.Forms.TextBox
        Me.CMB_SpecifiedTimeStep = New CommonGUI.AFTComboBox
        Me.CMB_SpecifiedTime = New CommonGUI.AFTComboBox
        Me.TXT_CheckpointSpecifiedTime = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BTN_LastStepHelp = New System.Windows.Forms.Button
        Me.Xpand_DiagnosticCheckpoints.SuspendLayout()
        Me.SuspendLayout()
        '
        'CHK_CheckpointWriteAtEndOfRun
        '
        Me.CHK_CheckpointWriteAtEndOfRun.AutoSize = True
        Me.CHK_CheckpointWriteAtEndOfRun.Location = New System.Drawing.Point(32, 29)
        Me.CHK_CheckpointWriteAtEndOfRun.Margin = New System.Windows.Forms.Padding(6)
        Me.CHK_CheckpointWriteAtEndOfRun.Name = "CHK_CheckpointWriteAtEndOfRun"
        Me.CHK_CheckpointWriteAtEndOfRun.Size = New System.Drawing.Size(485, 29)
        Me.CHK_CheckpointWriteAtEndOfRun.TabIndex = 0
        Me.CHK_CheckpointWriteAtEndOfRun.Text = "Create a Checkpoint File for the Last Time Step"
        Me.CHK_CheckpointWriteAtEndOfRun.UseVisualStyleBackColor = True
        '
        'BTN_AppDefaults
        '
        Me.BTN_AppDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.BTN_AppDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTN_AppDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_AppDefaults.Location = New System.Drawing.Point(32, 454)
        Me.BTN_AppDefaults.Margin = New System.Windows.Forms.Padding(6)
        Me.BTN_AppDefaults.Name = "BTN_AppDefaults"
        Me.BTN_AppDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTN_AppDefaults.Size = New System.Drawing.Size(220, 52)
        Me.BTN_AppDefaults.TabIndex = 79
        Me.BTN_AppDefaults.Text = "xStream &Defaults"
        Me.BTN_AppDefaults.UseVisualStyleBackColor = False
        '
        'Xpand_DiagnosticCheckpoints
        '
        Me.Xpand_DiagnosticCheckpoints.BorderBottom = False
        Me.Xpand_DiagnosticCheckpoints.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.Xpand_DiagnosticCheckpoints.BorderLeft = False
        Me.Xpand_DiagnosticCheckpoints.BorderRight = False
        Me.Xpand_DiagnosticCheckpoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Xpand_DiagnosticCheckpoints.BorderTop = False
        Me.Xpand_DiagnosticCheckpoints.BorderUnderHeader = False
        Me.Xpand_DiagnosticCheckpoints.Caption = "Diagnostic Checkpoints"
        Me.Xpand_DiagnosticCheckpoints.CollapsedImage = My.Resources.Resources.chevrondown
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.BTN_DiagCheckpointHelp)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.CMB_FinalSteps)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label10)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label2)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label3)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.CMB_CheckpointSpecifiedTimeUnits)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label9)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label8)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.CMB_PeriodicSteps)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.TXT_CheckpointSpecifiedFinalStepCount)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.TXT_CheckpointSpecifiedStepInterval)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.TXT_CheckpointSpecifiedStep)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.TXT_CheckpointOnErrorFileLimit)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.CMB_SpecifiedTimeStep)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.CMB_SpecifiedTime)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.TXT_CheckpointSpecifiedTime)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label6)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label7)
        Me.Xpand_DiagnosticCheckpoints.Controls.Add(Me.Label5)
        Me.Xpand_DiagnosticCheckpoints.ExpandedHeight = 354
        Me.Xpand_DiagnosticCheckpoints.ExpandedImage = My.Resources.Resources.chevronup
        Me.Xpand_DiagnosticCheckpoints.ExpandToFillContainer = False
        Me.Xpand_DiagnosticCheckpoints.FillHeaderWithButton = True
        Me.Xpand_DiagnosticCheckpoints.HasHeader = True
        Me.Xpand_DiagnosticCheckpoints.HeaderHeight = 25
        Me.Xpand_DiagnosticCheckpoints.HeightMax = 0
        Me.Xpand_DiagnosticCheckpoints.HeightMin = 0
        Me.Xpand_DiagnosticCheckpoints.IsExpanded = True
        Me.Xpand_DiagnosticCheckpoints.Location = New System.Drawing.Point(32, 81)
        Me.Xpand_DiagnosticCheckpoints.Margin = New System.Windows.Forms.Padding(6)
        Me.Xpand_DiagnosticCheckpoints.Name = "Xpand_DiagnosticCheckpoints"
        Me.Xpand_DiagnosticCheckpoints.Size = New System.Drawing.Size(1028, 354)
        Me.Xpand_DiagnosticCheckpoints.TabIndex = 78
        Me.Xpand_DiagnosticCheckpoints.Text = "AFTPanelXPand"
        '
        'BTN_DiagCheckpointHelp
        '
        Me.BTN_DiagCheckpointHelp.BackColor = System.Drawing.SystemColors.Control
        Me.BTN_DiagCheckpointHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTN_DiagCheckpointHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_DiagCheckpointHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_DiagCheckpointHelp.Location = New System.Drawing.Point(980, 48)
        Me.BTN_DiagCheckpointHelp.Margin = New System.Windows.Forms.Padding(6)
        Me.BTN_DiagCheckpointHelp.Name = "BTN_DiagCheckpointHelp"
        Me.BTN_DiagCheckpointHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTN_DiagCheckpointHelp.Size = New System.Drawing.Size(40, 38)
        Me.BTN_DiagCheckpointHelp.TabIndex = 80
        Me.BTN_DiagCheckpointHelp.Text = "?"
        Me.BTN_DiagCheckpointHelp.UseVisualStyleBackColor = False
        '
        'CMB_FinalSteps
        '
        Me.CMB_FinalSteps.FormattingEnabled = True
        Me.CMB_FinalSteps.Location = New System.Drawing.Point(26, 121)
        Me.CMB_FinalSteps.Margin = New System.Windows.Forms.Padding(6)
        Me.CMB_FinalSteps.Name = "CMB_FinalSteps"
        Me.CMB_FinalSteps.Size = New System.Drawing.Size(300, 33)
        Me.CMB_FinalSteps.TabIndex = 44
        Me.CMB_FinalSteps.Text = "On Simulation Ending Error"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(624, 75)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(240, 25)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Checkpoint Files When:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(344, 235)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 25)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "At Time"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(344, 287)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 25)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "At Time Step"
        '
        'CMB_CheckpointSpecifiedTimeUnits
        '
        Me.CMB_CheckpointSpecifiedTimeUnits.FormattingEnabled = True
        Me.CMB_CheckpointSpecifiedTimeUnits.Location = New System.Drawing.Point(630, 223)
        Me.CMB_CheckpointSpecifiedTimeUnits.Margin = New System.Windows.Forms.Padding(6)
        Me.CMB_CheckpointSpecifiedTimeUnits.Name = "CMB_CheckpointSpecifiedTimeUnits"
        Me.CMB_CheckpointSpecifiedTimeUnits.Size = New System.Drawing.Size(164, 33)
        Me.CMB_CheckpointSpecifiedTimeUnits.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(268, 75)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(216, 25)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Create a Maximum of"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(344, 183)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 25)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Every"
        '
        'CMB_PeriodicSteps
        '
        Me.CMB_PeriodicSteps.FormattingEnabled = True
        Me.CMB_PeriodicSteps.Location = New System.Drawing.Point(26, 173)
        Me.CMB_PeriodicSteps.Margin = New System.Windows.Forms.Padding(6)
        Me.CMB_PeriodicSteps.Name = "CMB_PeriodicSteps"
        Me.CMB_PeriodicSteps.Size = New System.Drawing.Size(300, 33)
        Me.CMB_PeriodicSteps.TabIndex = 48
        Me.CMB_PeriodicSteps.Text = "Never"
        '
        'TXT_CheckpointSpecifiedFinalStepCount
        '
        Me.TXT_CheckpointSpecifiedFinalStepCount.Location = New System.Drawing.Point(490, 125)
        Me.TXT_CheckpointSpecifiedFinalStepCount.Margin = New System.Windows.Forms.Padding(6)
        Me.TXT_CheckpointSpecifiedFinalStepCount.Name = "TXT_CheckpointSpecifiedFinalStepCount"
        Me.TXT_CheckpointSpecifiedFinalStepCount.Size = New System.Drawing.Size(124, 31)
        Me.TXT_CheckpointSpecifiedFinalStepCount.TabIndex = 12
        '
        'TXT_CheckpointSpecifiedStepInterval
        '
        Me.TXT_CheckpointSpecifiedStepInterval.Location = New System.Drawing.Point(492, 175)
        Me.TXT_CheckpointSpecifiedStepInterval.Margin = New System.Windows.Forms.Padding(6)
        Me.TXT_CheckpointSpecifiedStepInterval.Name = "TXT_CheckpointSpecifiedStepInterval"
        Me.TXT_CheckpointSpecifiedStepInterval.Size = New System.Drawing.Size(124, 31)
        Me.TXT_CheckpointSpecifiedStepInterval.TabIndex = 11
        '
        'TXT_CheckpointSpecifiedStep
        '
        Me.TXT_CheckpointSpecifiedStep.Location = New System.Drawing.Point(492, 281)
        Me.TXT_CheckpointSpecifiedStep.Margin = New System.Windows.Forms.Padding(6)
        Me.TXT_CheckpointSpecifiedStep.Name = "TXT_CheckpointSpecifiedStep"
        Me.TXT_CheckpointSpecifiedStep.Size = New System.Drawing.Size(124, 31)
        Me.TXT_CheckpointSpecifiedStep.TabIndex = 10
        '
        'TXT_CheckpointOnErrorFileLimit
        '
        Me.TXT_CheckpointOnErrorFileLimit.Location = New System.Drawing.Point(490, 69)
        Me.TXT_CheckpointOnErrorFileLimit.Margin = New System.Windows.Forms.Padding(6)
        Me.TXT_CheckpointOnErrorFileLimit.Name = "TXT_CheckpointOnErrorFileLimit"
        Me.TXT_CheckpointOnErrorFileLimit.Size = New System.Drawing.Size(124, 31)
        Me.TXT_CheckpointOnErrorFileLimit.TabIndex = 4
        '
        'CMB_SpecifiedTimeStep
        '
        Me.CMB_SpecifiedTimeStep.FormattingEnabled = True
        Me.CMB_SpecifiedTimeStep.Location = New System.Drawing.Point(26, 277)
        Me.CMB_SpecifiedTimeStep.Margin = New System.Windows.Forms.Padding(6)
        Me.CMB_SpecifiedTimeStep.Name = "CMB_SpecifiedTimeStep"
        Me.CMB_SpecifiedTimeStep.Size = New System.Drawing.Size(300, 33)
        Me.CMB_SpecifiedTimeStep.TabIndex = 47
        Me.CMB_SpecifiedTimeStep.Text = "Never"
        '
        'CMB_SpecifiedTime
        '
        Me.CMB_SpecifiedTime.FormattingEnabled = True
        Me.CMB_SpecifiedTime.Location = New System.Drawing.Point(26, 225)
        Me.CMB_SpecifiedTime.Margin = New System.Windows.Forms.Padding(6)
        Me.CMB_SpecifiedTime.Name = "CMB_SpecifiedTime"
        Me.CMB_SpecifiedTime.Size = New System.Drawing.Size(300, 33)
        Me.CMB_SpecifiedTime.TabIndex = 46
        Me.CMB_SpecifiedTime.Text = "Never"
        '
        'TXT_CheckpointSpecifiedTime
        '
        Me.TXT_CheckpointSpecifiedTime.Location = New System.Drawing.Point(492, 225)
        Me.TXT_CheckpointSpecifiedTime.Margin = New System.Windows.Forms.Padding(6)
        Me.TXT_CheckpointSpecifiedTime.Name = "TXT_CheckpointSpecifiedTime"
        Me.TXT_CheckpointSpecifiedTime.Size = New System.Drawing.Size(124, 31)
        Me.TXT_CheckpointSpecifiedTime.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(624, 183)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 25)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Time Steps"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(344, 131)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 25)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "For the Last"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(624, 131)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 25)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Successful Time Steps"
        '
        'BTN_LastStepHelp
        '
        Me.BTN_LastStepHelp.BackColor = System.Drawing.SystemColors.Control
        Me.BTN_LastStepHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTN_LastStepHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_LastStepHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_LastStepHelp.Location = New System.Drawing.Point(528, 25)
        Me.BTN_LastStepHelp.Margin = New System.Windows.Forms.Padding(6)
        Me.BTN_LastStepHelp.Name = "BTN_LastStepHelp"
        Me.BTN_LastStepHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTN_LastStepHelp.Size = New System.Drawing.Size(40, 38)
        Me.BTN_LastStepHelp.TabIndex = 81
        Me.BTN_LastStepHelp.Text = "?"
        Me.BTN_LastStepHelp.UseVisualStyleBackColor = False
        '
        'AS_TransientCheckpointUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BTN_LastStepHelp)
        Me.Controls.Add(Me.BTN_AppDefaults)
        Me.Controls.Add(Me.Xpand_DiagnosticCheckpoints)
        Me.Controls.Add(Me.CHK_CheckpointWriteAtEndOfRun)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "AS_TransientCheckpointUC"
        Me.Size = New System.Drawing.Size(1384, 631)
        Me.Xpand_DiagnosticCheckpoints.ResumeLayout(False)
        Me.Xpand_DiagnosticCheckpoints.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CHK_CheckpointWriteAtEndOfRun As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_CheckpointSpecifiedFinalStepCount As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CheckpointSpecifiedStepInterval As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CheckpointSpecifiedStep As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CheckpointSpecifiedTime As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CheckpointOnErrorFileLimit As System.Windows.Forms.TextBox
    Friend WithEvents CMB_CheckpointSpecifiedTimeUnits As CommonGUI.AFTUnitComboBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CMB_PeriodicSteps As CommonGUI.AFTComboBox
    Friend WithEvents CMB_SpecifiedTimeStep As CommonGUI.AFTComboBox
    Friend WithEvents CMB_SpecifiedTime As CommonGUI.AFTComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMB_FinalSteps As CommonGUI.AFTComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Xpand_DiagnosticCheckpoints As CommonGUI.AFTPanelXpand
    Public WithEvents BTN_AppDefaults As System.Windows.Forms.Button
    Public WithEvents BTN_DiagCheckpointHelp As System.Windows.Forms.Button
    Public WithEvents BTN_LastStepHelp As System.Windows.Forms.Button
End Class
