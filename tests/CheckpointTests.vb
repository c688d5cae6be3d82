''' <summary>
''' Drives the transient checkpoint dialog as a user would. Each test restarts the program, opens
''' the dialog from the Analysis menu through OnPanel, and works on its panel while WhileDialog
''' keeps the modal window open. Assertions inside the handler run on WhileDialog's timer tick, and
''' any failure there is raised again once the dialog has closed. Icon finds the error mark that
''' validation puts beside a box, so a test can read its tooltip or see that it is gone. The last
''' two tests build the panel or call ValueOK directly, with no dialog.
''' </summary>
Public Class CheckpointTests

    ''' <summary>Opens Analysis > Transient Checkpoints from the menu and hands its panel to Act; returns the dialog's texts.</summary>
    Private Shared Function OnPanel(ByVal Act As Action(Of AS_TransientCheckpointUC, TransientCheckpoint_Form)) As String
        ' The form reaches the handler as a plain Form, so it is cast once for its panel and once
        ' for its OK and Cancel buttons. The string returned holds the caption and control texts,
        ' read after Act is done.
        Return WhileDialog(Sub() Menus.MNU_Analysis_TransientCheckpoints.PerformClick(),
                           Sub(Dlg) Act(CType(Dlg, TransientCheckpoint_Form).PNL_Checkpoint, CType(Dlg, TransientCheckpoint_Form)))
    End Function

    ''' <summary>
    ''' The error mark is a sibling control named after the box with "_Undefined" added. When no
    ''' such control exists, the string indexer gives Nothing, which the tests read as an accepted
    ''' entry.
    ''' </summary>
    Private Shared Function Icon(ByVal C As Control) As Control
        Return C.Parent.Controls(C.Name & "_Undefined")
    End Function

    ''' <summary>
    ''' Values set before the menu opens must show on the panel. OK must write the edits both to the
    ''' global TransientControl and to the panel's own Checkpoint.
    ''' </summary>
    <Fact>
    Public Sub MenuShowsTheModelsSettingsAndOKStoresThem()
        StartProgram()
        With ComponentData.TransientControl
            .CheckpointOnErrorFileLimit = 3
            .CheckpointCreateAtTimeOpt = ComponentData.CheckpointDiagFreq.OnSimulationEndingError
            .CheckpointSpecifiedTime = 2.5
            .CheckpointSpecifiedTimeUnits = "minutes"
        End With
        Dim Panel As AS_TransientCheckpointUC = Nothing
        Dim Shown As String = OnPanel(
            Sub(P, Dlg)
                Panel = P
                Assert.Equal("Impulse Defaults", P.BTN_AppDefaults.Text)
                Assert.Equal("3", P.TXT_CheckpointOnErrorFileLimit.Text)
                Assert.Equal("On Simulation Ending Error", P.CMB_SpecifiedTime.Text)
                ' (2.5).ToString follows the current culture, so the check still holds where the
                ' decimal separator is a comma.
                Assert.Equal((2.5).ToString, P.TXT_CheckpointSpecifiedTime.Text)
                Assert.Equal("minutes", P.CMB_CheckpointSpecifiedTimeUnits.Text)
                P.TXT_CheckpointOnErrorFileLimit.Text = "8"
                P.TXT_CheckpointSpecifiedStepInterval.Text = "abc" 'fails to parse: the stored 100 stays
                P.CHK_CheckpointWriteAtEndOfRun.Checked = True
                ' Index 0 of the final-steps list is Never, as the stored option checked below
                ' shows.
                P.CMB_FinalSteps.SelectedIndex = 0
                Dlg.BTN_OK.PerformClick()
            End Sub)
        Assert.Contains("Diagnostic Checkpoints", Shown)
        For Each Stored As ComponentData.TransientControlStyle In {ComponentData.TransientControl, Panel.CheckpointData.Checkpoint}
            Assert.Equal(8, Stored.CheckpointOnErrorFileLimit)
            Assert.Equal(100, Stored.CheckpointSpecifiedStepInterval)
            Assert.True(Stored.CheckpointWriteAtEndOfRun)
            Assert.Equal(ComponentData.CheckpointDiagFreq.Never, Stored.CheckpointCreateForFinalStepsOpt)
            Assert.Equal(2.5, Stored.CheckpointSpecifiedTime)
            Assert.Equal("minutes", Stored.CheckpointSpecifiedTimeUnits)
        Next
        ' File New loads fresh settings, so the 8 stored by OK gives way to 5.
        Menus.MNU_File_New.PerformClick()
        Assert.Equal(5, ComponentData.TransientControl.CheckpointOnErrorFileLimit)
    End Sub

    ''' <summary>
    ''' Application defaults change only the screen. After Cancel, the stored settings must equal
    ''' what they were before the dialog opened.
    ''' </summary>
    <Fact>
    Public Sub DefaultsResetTheScreenAndCancelStoresNothing()
        StartProgram()
        ' A step option other than Never makes the step box start enabled, which the first check
        ' in the dialog relies on.
        ComponentData.TransientControl.CheckpointCreateAtStepOpt = ComponentData.CheckpointDiagFreq.OnSimulationEndingError
        ComponentData.TransientControl.CheckpointSpecifiedTimeUnits = "hours"
        ComponentData.TransientControl.CheckpointWriteAtEndOfRun = True
        Dim Before As ComponentData.TransientControlStyle = ComponentData.TransientControl
        OnPanel(
            Sub(P, Dlg)
                Assert.True(P.TXT_CheckpointSpecifiedStep.Enabled)
                P.BTN_AppDefaults.PerformClick()
                Assert.Equal("Never", P.CMB_SpecifiedTimeStep.Text)
                Assert.False(P.TXT_CheckpointSpecifiedStep.Enabled)
                Assert.Equal("seconds", P.CMB_CheckpointSpecifiedTimeUnits.Text)
                Assert.False(P.CHK_CheckpointWriteAtEndOfRun.Checked)
                Dlg.BTN_Cancel.PerformClick()
            End Sub)
        Assert.Equal(Before, ComponentData.TransientControl)
    End Sub

    ''' <summary>
    ''' Each text change is validated at once. A bad entry gets an error mark right of its box with
    ''' the reason as tooltip, and a good entry removes the mark.
    ''' </summary>
    <Fact>
    Public Sub EntriesAreCheckedAsTheyChange()
        StartProgram()
        OnPanel(
            Sub(P, Dlg)
                Dim Limit As TextBox = P.TXT_CheckpointOnErrorFileLimit
                ' 0 is below 1 and 1.5 is not whole, yet both give the same message.
                For Each Bad As String In {"0", "1.5"}
                    Limit.Text = Bad
                    Assert.Equal("File count must be at least 1.", P.ToolTip.GetToolTip(Icon(Limit)))
                Next
                ' Two bad entries in a row still leave one mark, so validation replaces a mark
                ' rather than adding another.
                Assert.Single(Limit.Parent.Controls.OfType(Of PictureBox))
                Assert.True(Icon(Limit).Left > Limit.Right)
                Limit.Text = "3"
                Assert.Null(Icon(Limit))

                'a box whose option is Never is off and not checked
                Dim Time As TextBox = P.TXT_CheckpointSpecifiedTime
                Time.Text = "abc"
                Assert.False(Time.Enabled)
                Assert.False(P.CMB_CheckpointSpecifiedTimeUnits.Enabled)
                Assert.Null(Icon(Time))
                ' Choosing index 1 enables the box and its units and validates the text already
                ' there, so "abc" is flagged only now.
                P.CMB_SpecifiedTime.SelectedIndex = 1
                Assert.True(P.CMB_CheckpointSpecifiedTimeUnits.Enabled)
                Assert.Equal("Time must be a real number.", P.ToolTip.GetToolTip(Icon(Time)))
                P.CMB_SpecifiedTime.SelectedIndex = 0
                Assert.Null(Icon(Time))
            End Sub)
    End Sub

    ''' <summary>
    ''' The section starts collapsed, shorter than the top of the final-steps list, with the
    ''' defaults button 10 pixels below it. Expanding grows it to ExpandedHeight past the step list
    ''' and moves the button by the same 10-pixel rule, all inside the dialog. A second click
    ''' restores the collapsed layout.
    ''' </summary>
    <Fact>
    Public Sub DiagnosticPanelExpandsAndCollapses()
        StartProgram()
        OnPanel(
            Sub(P, Dlg)
                Dim Xpand As CommonGUI.AFTPanelXpand = P.Xpand_DiagnosticCheckpoints
                Dim Header As Button = Xpand.Controls.OfType(Of Button).First(Function(B) B.Text = "Diagnostic Checkpoints")
                Dim Collapsed As Integer = P.BTN_AppDefaults.Top
                Assert.False(Xpand.IsExpanded)
                Assert.True(Xpand.Height < P.CMB_FinalSteps.Top)
                Assert.Equal(Xpand.Bottom + 10, Collapsed)
                Header.PerformClick()
                Assert.Equal(Xpand.ExpandedHeight, Xpand.Height)
                Assert.True(Xpand.Height > P.CMB_SpecifiedTimeStep.Bottom)
                Assert.Equal(Xpand.Bottom + 10, P.BTN_AppDefaults.Top)
                Assert.True(Dlg.ClientRectangle.Contains(Drawing.Rectangle.Union(Xpand.Bounds, P.BTN_AppDefaults.Bounds)))
                Header.PerformClick()
                Assert.False(Xpand.IsExpanded)
                Assert.Equal(Collapsed, P.BTN_AppDefaults.Top)
            End Sub)
    End Sub

    ''' <summary>
    ''' Each help button opens a message box over the checkpoint dialog. The nested WhileDialog
    ''' takes its snapshot with the checkpoint dialog already open, so it catches only the new box
    ''' and returns its text.
    ''' </summary>
    <Fact>
    Public Sub HelpButtonsShowTheirMessages()
        StartProgram()
        Dim Shown As New List(Of String)
        OnPanel(
            Sub(P, Dlg)
                Shown.Add(WhileDialog(Sub() P.BTN_LastStepHelp.PerformClick()))
                Shown.Add(WhileDialog(Sub() P.BTN_DiagCheckpointHelp.PerformClick()))
            End Sub)
        Assert.StartsWith("Create a Checkpoint File" & vbLf, Shown(0))
        Assert.Contains("continuation of an existing transient run", Shown(0))
        Assert.Contains("Diagnostic Checkpoint files allow troubleshooting", Shown(1))
    End Sub

    ''' <summary>
    ''' The defaults caption is picked from AppName when the panel is built: one fixed caption for
    ''' the first name, and a caption with an &amp; access key for any other.
    ''' </summary>
    <Fact>
    Public Sub DefaultsCaptionFollowsTheProgram()
        StartProgram()
        For Each Program As String() In {({"xStream", "xStream Defaults"}), ({"Other", "xStream &Defaults"})}
            AppName = Program(0)
            ' The panel is built straight from fresh TransientData, and Using disposes it before
            ' the next name.
            Using Panel As New AS_TransientCheckpointUC(New AnalysisSetup.TransientData)
                Assert.Equal(Program(1), Panel.BTN_AppDefaults.Text)
            End Using
        Next
        ' The loop leaves AppName at "Other", so the setup that StartProgram runs is run again.
        Call SetVersionInfo()
    End Sub

    ''' <summary>
    ''' ValueOK checks a text against a type and a range whose ends are inclusive or exclusive by
    ''' MinIn and MaxIn. "0" fails with an exclusive minimum of 0 but passes with an inclusive one.
    ''' "10" passes an inclusive maximum of 10 and fails an exclusive one. "2.5" fails as an integer
    ''' but passes as a real. "abc" fails even between -1E+100 and 1E+100.
    ''' </summary>
    <Theory>
    <InlineData("0", 0, False, 10, True, True, False)>
    <InlineData("0", 0, True, 10, True, True, True)>
    <InlineData("10", 0, False, 10, True, True, True)>
    <InlineData("10", 0, False, 10, False, False, False)>
    <InlineData("2.5", 0, False, 10, True, True, False)>
    <InlineData("2.5", 0, False, 10, True, False, True)>
    <InlineData("abc", -1.0E+100, True, 1.0E+100, True, False, False)>
    Public Sub ValueOKBoundsAndTypes(ByVal Text As String, ByVal Min As Double, ByVal MinIn As Boolean, ByVal Max As Double, ByVal MaxIn As Boolean, ByVal IsInt As Boolean, ByVal Expected As Boolean)
        Assert.Equal(Expected, ValueOK(Text, Min, MinIn, Max, MaxIn, If(IsInt, ValidationDataType.Int, ValidationDataType.DoubleFloat)))
    End Sub

End Class
