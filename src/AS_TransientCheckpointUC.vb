' A user control for editing transient-run checkpoint settings: a write-at-end-of-run check box,
' an on-error file limit, and four diagnostic checkpoint triggers (at a time, at a time step,
' periodically, for final steps), each with an option combo and a value box. The constructor
' copies the incoming TransientData, then LoadData fills the combos and shows the values held in
' ComponentData.TransientControl, with Loadflag holding off UpdateControls until the screen is
' filled. Afterwards each change to an option combo or value box runs UpdateControls, which
' enables a value box only when its option is not Never and marks entries that fail the range
' check with an icon. The host calls TransferData to write the screen back into
' ComponentData.TransientControl and then sync CheckpointData. The defaults button refills only
' the screen.
Option Explicit On
Imports CommonGUI

Public Class AS_TransientCheckpointUC

    ''' <summary>
    ''' A separate instance created in the constructor and filled from the caller's data, so
    ''' SyncInternalData in TransferData updates this copy rather than the object that was passed
    ''' in.
    ''' </summary>
    Friend CheckpointData As AnalysisSetup.TransientData
    ''' <summary>
    ''' True only while LoadData assigns control values; the Change events those assignments raise
    ''' reach UpdateControls, which returns at once while this is set.
    ''' </summary>
    Dim Loadflag As Boolean = False

    ''' <summary>
    ''' Order matters: the copy must exist before the screen is loaded, and LoadData must run before
    ''' UpdateControls, which reads SelectedItem from the four option combos.
    ''' </summary>
    Friend Sub New(ByVal CheckpointDataIn As AnalysisSetup.TransientData)
        Call Me.InitializeComponent()

        CheckpointData = New AnalysisSetup.TransientData
        Call Me.CheckpointData.CopyMeFrom(CheckpointDataIn, AnalysisSetup.Section.ALL_SECTIONS_IN_GROUP)
        Call LoadData()
        Call UpdateControls()
        ' The diagnostic section starts collapsed after the data is loaded.
        Me.Xpand_DiagnosticCheckpoints.IsExpanded = False
    End Sub

    ''' <summary>
    ''' Builds the combo lists, then copies the stored settings into the controls. UpdateControls is
    ''' suppressed during the copy and runs once at the end, so enabling and icons reflect the final
    ''' loaded state rather than each intermediate assignment.
    ''' </summary>
    Private Sub LoadData()
        Dim ProgName As String
        Dim frequency As ComponentData.CheckpointDiagFreq

        Loadflag = True

        ProgName = ""
        ' The defaults button caption depends on which of two application numbers GetAppNumber
        ' returns; any other number leaves the caption set in the designer.
        If (GetAppNumber(ProgName) = 20) Then
            Me.BTN_AppDefaults.Text = "xStream Defaults"
        Else
            ProgName = ""
            If GetAppNumber(ProgName) = 9 Then
                Me.BTN_AppDefaults.Text = "Impulse Defaults"
            End If
        End If

        Call Units_Mod.Load_Time_Units(CMB_CheckpointSpecifiedTimeUnits)

        Me.CMB_SpecifiedTime.BindStart()
        Me.CMB_SpecifiedTimeStep.BindStart()
        Me.CMB_PeriodicSteps.BindStart()
        Me.CMB_FinalSteps.BindStart()
        ' All four option combos get identical entries, one per CheckpointDiagFreq member, each
        ' shown by its ComponentData.Text label and carrying the enum value that TransferData
        ' casts back.
        For Each frequency In [Enum].GetValues(GetType(ComponentData.CheckpointDiagFreq))
            Me.CMB_SpecifiedTime.AFTListAdd(ComponentData.Text(frequency), frequency)
            Me.CMB_SpecifiedTimeStep.AFTListAdd(ComponentData.Text(frequency), frequency)
            Me.CMB_PeriodicSteps.AFTListAdd(ComponentData.Text(frequency), frequency)
            Me.CMB_FinalSteps.AFTListAdd(ComponentData.Text(frequency), frequency)
        Next
        Me.CMB_SpecifiedTime.BindEnd()
        Me.CMB_SpecifiedTimeStep.BindEnd()
        Me.CMB_PeriodicSteps.BindEnd()
        Me.CMB_FinalSteps.BindEnd()

        ' Gives each combo a selection before the stored option is applied below.
        Me.CMB_SpecifiedTime.SelectedIndex = 0
        Me.CMB_SpecifiedTimeStep.SelectedIndex = 0
        Me.CMB_PeriodicSteps.SelectedIndex = 0
        Me.CMB_FinalSteps.SelectedIndex = 0

        ' The screen is filled from the shared ComponentData.TransientControl, the same object
        ' TransferData writes to.
        With ComponentData.TransientControl
            Me.CHK_CheckpointWriteAtEndOfRun.Checked = .CheckpointWriteAtEndOfRun
            Me.TXT_CheckpointOnErrorFileLimit.Text = .CheckpointOnErrorFileLimit.ToString
            Me.CMB_SpecifiedTime.AFTListSetSelectedItem(CInt(.CheckpointCreateAtTimeOpt), True)
            Me.TXT_CheckpointSpecifiedTime.Text = .CheckpointSpecifiedTime.ToString
            ' Units are stored as text, so the units combo is positioned by matching that text;
            ' TransferData stores the selected item's name text back.
            Call CommonControls.Change_ComboBox_ListIndex(Me.CMB_CheckpointSpecifiedTimeUnits, .CheckpointSpecifiedTimeUnits, False, False, False)
            Me.CMB_SpecifiedTimeStep.AFTListSetSelectedItem(CInt(.CheckpointCreateAtStepOpt), True)
            Me.TXT_CheckpointSpecifiedStep.Text = .CheckpointSpecifiedStep.ToString
            Me.CMB_PeriodicSteps.AFTListSetSelectedItem(CInt(.CheckpointCreateAtPeriodicStepOpt), True)
            Me.TXT_CheckpointSpecifiedStepInterval.Text = .CheckpointSpecifiedStepInterval.ToString
            Me.CMB_FinalSteps.AFTListSetSelectedItem(CInt(.CheckpointCreateForFinalStepsOpt), True)
            Me.TXT_CheckpointSpecifiedFinalStepCount.Text = .CheckpointSpecifiedFinalStepCount
        End With
        ' Cleared before the final UpdateControls call, which would otherwise return without doing
        ' anything.
        Loadflag = False

        Call UpdateControls()

    End Sub

    ''' <summary>
    ''' Writes the screen back into ComponentData.TransientControl. A text box that fails to parse
    ''' keeps the stored value. For example, "abc" in the file limit leaves the limit as it was.
    ''' </summary>
    Friend Sub TransferData()
        Dim ParsedInteger As Integer
        Dim ParsedDouble As Double
        With ComponentData.TransientControl
            .CheckpointWriteAtEndOfRun = Me.CHK_CheckpointWriteAtEndOfRun.Checked
            If Integer.TryParse(Me.TXT_CheckpointOnErrorFileLimit.Text, ParsedInteger) Then .CheckpointOnErrorFileLimit = ParsedInteger
            ' AFTListSelectedValue holds the enum value added in LoadData, so the cast recovers
            ' the chosen CheckpointDiagFreq member.
            .CheckpointCreateAtTimeOpt = CType(Me.CMB_SpecifiedTime.AFTListSelectedValue, ComponentData.CheckpointDiagFreq)
            If Double.TryParse(Me.TXT_CheckpointSpecifiedTime.Text, ParsedDouble) Then .CheckpointSpecifiedTime = ParsedDouble
            .CheckpointSpecifiedTimeUnits = Me.CMB_CheckpointSpecifiedTimeUnits.AFTListSelectedNameText
            .CheckpointCreateAtStepOpt = CType(Me.CMB_SpecifiedTimeStep.AFTListSelectedValue, ComponentData.CheckpointDiagFreq)
            If Integer.TryParse(Me.TXT_CheckpointSpecifiedStep.Text, ParsedInteger) Then .CheckpointSpecifiedStep = ParsedInteger
            .CheckpointCreateAtPeriodicStepOpt = CType(Me.CMB_PeriodicSteps.AFTListSelectedValue, ComponentData.CheckpointDiagFreq)
            If Integer.TryParse(Me.TXT_CheckpointSpecifiedStepInterval.Text, ParsedInteger) Then .CheckpointSpecifiedStepInterval = ParsedInteger
            .CheckpointCreateForFinalStepsOpt = CType(Me.CMB_FinalSteps.AFTListSelectedValue, ComponentData.CheckpointDiagFreq)
            If Integer.TryParse(Me.TXT_CheckpointSpecifiedFinalStepCount.Text, ParsedInteger) Then .CheckpointSpecifiedFinalStepCount = ParsedInteger
        End With
        Call Me.CheckpointData.SyncInternalData() 'Copy "TransientControl" into 'CheckpointData'
    End Sub

    ''' <summary>
    ''' Raised by the four option combos and five value boxes. The units combo and the end-of-run
    ''' check box are not in the list, so changing them does not revalidate.
    ''' </summary>
    Private Sub ValidateControlInputs() Handles CMB_SpecifiedTime.SelectedIndexChanged, CMB_SpecifiedTimeStep.SelectedIndexChanged, CMB_FinalSteps.SelectedIndexChanged, TXT_CheckpointOnErrorFileLimit.TextChanged, TXT_CheckpointSpecifiedFinalStepCount.TextChanged, TXT_CheckpointSpecifiedStep.TextChanged, TXT_CheckpointSpecifiedStepInterval.TextChanged, TXT_CheckpointSpecifiedTime.TextChanged, CMB_PeriodicSteps.SelectedIndexChanged
        Call UpdateControls()
    End Sub

    ''' <summary>
    ''' An option set to Never disables its text box and hides its icon. A bad entry there shows no
    ''' warning and is still saved by TransferData where it parses.
    ''' </summary>
    Private Sub UpdateControls()
        'Do not run while the form is being filled with data.
        If Loadflag = True Then
            ' Each assignment in LoadData would otherwise run the full validation pass.
            Exit Sub
        End If

        'Time only used if "At Time" is chosen.
        If CMB_SpecifiedTime.SelectedItem.Value = ComponentData.CheckpointDiagFreq.Never Then
            Me.TXT_CheckpointSpecifiedTime.Enabled = False
            Me.CMB_CheckpointSpecifiedTimeUnits.Enabled = False
            Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedTime)
        Else
            Me.TXT_CheckpointSpecifiedTime.Enabled = True
            Me.CMB_CheckpointSpecifiedTimeUnits.Enabled = True
            'Validate time results textboxes
            If CommonNumbers.ValueOK(Me.TXT_CheckpointSpecifiedTime.Text, -1.0E+100, True, 1.0E+100, True, CommonNumbers.ValidationDataType.DoubleFloat) = False Then
                Call CommonGUI.Graphics.ShowControlUndefinedIcon(Me.TXT_CheckpointSpecifiedTime, ArrowDirection.Right, Me.ToolTip, "Time must be a real number.")
            Else
                Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedTime)
            End If
        End If

        'Time step only used if "At Time Step"
        If CMB_SpecifiedTimeStep.SelectedItem.Value = ComponentData.CheckpointDiagFreq.Never Then
            Me.TXT_CheckpointSpecifiedStep.Enabled = False
            Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStep)
        Else
            Me.TXT_CheckpointSpecifiedStep.Enabled = True
            'Validate time results textboxes
            If CommonNumbers.ValueOK(Me.TXT_CheckpointSpecifiedStep.Text, 0, False, Integer.MaxValue, True, CommonNumbers.ValidationDataType.Int) = False Then
                Call CommonGUI.Graphics.ShowControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStep, ArrowDirection.Right, Me.ToolTip, "Time step must be a postive integer.")
            Else
                Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStep)
            End If
        End If

        'Time step interval only used if "Periodicly"
        If CMB_PeriodicSteps.SelectedItem.Value = ComponentData.CheckpointDiagFreq.Never Then
            Me.TXT_CheckpointSpecifiedStepInterval.Enabled = False
            Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStepInterval)
        Else
            Me.TXT_CheckpointSpecifiedStepInterval.Enabled = True
            'Validate time results textboxes
            If CommonNumbers.ValueOK(Me.TXT_CheckpointSpecifiedStepInterval.Text, 0, False, Integer.MaxValue, True, CommonNumbers.ValidationDataType.Int) = False Then
                Call CommonGUI.Graphics.ShowControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStepInterval, ArrowDirection.Right, Me.ToolTip, "Time step interval must be a positive integer.")
            Else
                Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedStepInterval)
            End If
        End If

        'Final step only used if "For the Last N Time Steps"
        If CMB_FinalSteps.SelectedItem.Value = ComponentData.CheckpointDiagFreq.Never Then
            Me.TXT_CheckpointSpecifiedFinalStepCount.Enabled = False
            Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedFinalStepCount)
        Else
            Me.TXT_CheckpointSpecifiedFinalStepCount.Enabled = True
            If CommonNumbers.ValueOK(Me.TXT_CheckpointSpecifiedFinalStepCount.Text, 0, False, Integer.MaxValue, True, CommonNumbers.ValidationDataType.Int) = False Then
                Call CommonGUI.Graphics.ShowControlUndefinedIcon(Me.TXT_CheckpointSpecifiedFinalStepCount, ArrowDirection.Right, Me.ToolTip, "Final time steps count must be a positive integer.")
            Else
                Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointSpecifiedFinalStepCount)
            End If
        End If

        ' The file limit is enabled and checked on every pass, whatever the four options are set
        ' to.
        Me.TXT_CheckpointOnErrorFileLimit.Enabled = True
        If CommonNumbers.ValueOK(Me.TXT_CheckpointOnErrorFileLimit.Text, 0, False, Integer.MaxValue, True, CommonNumbers.ValidationDataType.Int) = False Then
            Call CommonGUI.Graphics.ShowControlUndefinedIcon(Me.TXT_CheckpointOnErrorFileLimit, ArrowDirection.Right, Me.ToolTip, "File count must be at least 1.")
        Else
            Call CommonGUI.Graphics.HideControlUndefinedIcon(Me.TXT_CheckpointOnErrorFileLimit)
        End If

    End Sub

    Private Sub ValidateControlInputs(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_SpecifiedTime.SelectedIndexChanged, CMB_SpecifiedTimeStep.SelectedIndexChanged, CMB_FinalSteps.SelectedIndexChanged, TXT_CheckpointOnErrorFileLimit.TextChanged, TXT_CheckpointSpecifiedFinalStepCount.TextChanged, TXT_CheckpointSpecifiedStep.TextChanged, TXT_CheckpointSpecifiedStepInterval.TextChanged, TXT_CheckpointSpecifiedTime.TextChanged, CMB_PeriodicSteps.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on both expand and collapse, keeping the defaults button left-aligned with the expander
    ''' and 10 pixels below its current bottom.
    ''' </summary>
    Private Sub Xpand_DiagnosticCheckpoints_PanelExpanded() Handles Xpand_DiagnosticCheckpoints.PanelExpanded, Xpand_DiagnosticCheckpoints.PanelContracted
        Me.BTN_AppDefaults.Left = Me.Xpand_DiagnosticCheckpoints.Left
        Me.BTN_AppDefaults.Top = Me.Xpand_DiagnosticCheckpoints.Bottom + 10
    End Sub

    Private Sub BTN_AppDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_AppDefaults.Click
        ' Defaults are loaded into a fresh TransientControlStyle, so
        ' ComponentData.TransientControl is unchanged until TransferData is called.
        Dim DefaultData As New ComponentData.TransientControlStyle

        Call ComponentData.LoadTransientControlDefaults(DefaultData) 'Set defaults

        'Reload screen with default values.
        With DefaultData
            ' Loadflag is False here, so each assignment raises its Change event and
            ' UpdateControls runs again. The options are set before the value boxes, and the state
            ' left by the last assignment is the one shown.
            Me.CMB_PeriodicSteps.AFTListSetSelectedItem(CInt(.CheckpointCreateAtPeriodicStepOpt), True)
            Me.CMB_SpecifiedTimeStep.AFTListSetSelectedItem(CInt(.CheckpointCreateAtStepOpt), True)
            Me.CMB_SpecifiedTime.AFTListSetSelectedItem(CInt(.CheckpointCreateAtTimeOpt), True)
            Call CMB_FinalSteps.AFTListSetSelectedItem(CInt(.CheckpointCreateForFinalStepsOpt), True)

            Me.TXT_CheckpointOnErrorFileLimit.Text = .CheckpointOnErrorFileLimit.ToString
            Me.TXT_CheckpointSpecifiedFinalStepCount.Text = .CheckpointSpecifiedFinalStepCount.ToString
            Me.TXT_CheckpointSpecifiedStep.Text = .CheckpointSpecifiedStep.ToString
            Me.TXT_CheckpointSpecifiedStepInterval.Text = .CheckpointSpecifiedStepInterval.ToString
            Me.TXT_CheckpointSpecifiedTime.Text = .CheckpointSpecifiedTime.ToString
            ' Unlike LoadData, the units combo is positioned here through AFTListSetSelectedItem
            ' with the default units text.
            Me.CMB_CheckpointSpecifiedTimeUnits.AFTListSetSelectedItem(.CheckpointSpecifiedTimeUnits, True)
            Me.CHK_CheckpointWriteAtEndOfRun.Checked = .CheckpointWriteAtEndOfRun
        End With

    End Sub

    Private Sub BTN_LastStepHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_LastStepHelp.Click
        ' Both help buttons open a message tied to the same TransientCheckpoint help topic; only
        ' the text and title differ.
        Call CodeBase.ShowMessage("Create a Checkpoint File for the last step of the run. This allows continuation of an existing transient run. " &
                                  "Load the created Checkpoint from the Analysis menu.", MessageBoxButtons.OK, MessageBoxIcon.None, Nothing, HelpSource.HelpEnum.TransientCheckpoint, MessageBoxDefaultButton.Button1, "Create a Checkpoint File")
    End Sub

    Private Sub BTN_DiagCheckpointHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DiagCheckpointHelp.Click
        Call CodeBase.ShowMessage("Diagnostic Checkpoint files allow troubleshooting of complex issues during a transient run. Primarily, these are useful to send to Contoso Support along with your model to facilitate expedited turnaround.", MessageBoxButtons.OK, MessageBoxIcon.None, Nothing, HelpSource.HelpEnum.TransientCheckpoint, MessageBoxDefaultButton.Button1, "Create Diagnostic Checkpoint Files")
    End Sub


End Class
