' Handles the help buttons, user-entry controls, the test-point textbox, grid wheel scrolling and
' small plotting helpers for the four-quadrant entry form. The shared loadFlag field suppresses
' the angle-type and filter handlers while it is True, so filling controls programmatically does
' not trigger redraws or reloads. Graph refreshes go through DrawAndTransfer4QGraph(8) followed by
' DrawAllCompareGraphs, and the test point is kept in step between the textbox, the trackbar and
' _4QOPTestPoint. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Math
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevExpress.Utils.Win
Imports DevExpress.Utils

Partial Public Class FourQuadDataEntry_Form
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Selected test point, always a whole number within the trackbar's Minimum to Maximum when set
  ''' from the textbox; the same value is written to TRK_4QOP.Value so the two agree.
  ''' </summary>
  Public _4QOPTestPoint As Integer
  ''' <summary>
  ''' While True, the angle-type and dataset-filter handlers do nothing, which keeps control
  ''' population from firing redraws or reloading the combobox.
  ''' </summary>
  Private loadFlag As Boolean

  Public WithEvents GRD_FourQuad As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
  Public WithEvents OPT_AngleType_A As System.Windows.Forms.RadioButton
  Public WithEvents OPT_AngleType_B As System.Windows.Forms.RadioButton
  Friend WithEvents TRK_4QOP As RENVEVIATrackBar
  Friend WithEvents BTN_Est_Select As System.Windows.Forms.Button
  Friend WithEvents LBL_Ns_SuggestedSet As System.Windows.Forms.Label
  Friend WithEvents FLY_InfoPopup As DevExpress.Utils.FlyoutPanel
  Friend WithEvents LBL_InfoPopup As System.Windows.Forms.Label
  Friend WithEvents TXT_4QOPTestVal As System.Windows.Forms.TextBox


#Region "Help Events"

  Private Sub BTN_Help_4QSource_Click(sender As Object, e As EventArgs)

    ' Each help button passes its own HelpEnum topic, so the message box is linked to the matching
    ' help page.
    ShowMessage("Raw Four Quadrant Data are often unavailable for any given pump." & vbNewLine & vbNewLine &
                "Instead, it is common practice to select an existing Four Quadrant Data Set that closely matches the behavior of the pump. This represents a SIMILAR pump." & vbNewLine & vbNewLine &
                "Data sets are grouped by apparent quality. Sensitivity studies are strongly suggested, especially when using non-preferred curves." & vbNewLine & vbNewLine &
                "The similarity of pumps is commonly measured with specific speed, and as a result the Four Quadrant Data Sets are listed corresponding to this metric." & vbNewLine & vbNewLine &
                "If raw Four Quadrant data is available, they should be entered by choosing User Specified from this list to achieve the most accurate results." & vbNewLine & vbNewLine &
                "Recent studies suggest that additional metrics be considered including comparison of curves in the normal operating zone (this comparison is provided below in the graphing area), and impacts on initial and final steady-state conditions for the user’s various operating cases.",
                     MessageBoxButtons.OK, MessageBoxIcon.Information, Me, HelpSource.HelpEnum.FourQuad_Selection, MessageBoxDefaultButton.Button1, Nothing)

  End Sub

  Private Sub BTN_Help_TransMeth_Click(sender As Object, e As EventArgs)

    ShowMessage("The Dimensional Reference Point (DRP) is of critical importance to how the Four Quadrant Data Set is applied in the simulation." & vbNewLine & vbNewLine &
                "The Best Efficiency Point (BEP) option will dimensionalize the Four Quadrant Data Set by using the calculated BEP of the Standard Pump Curve. This is the traditional method for applying Four Quadrant data. This option will, however, introduce differences in Steady-State predictions at flows other than BEP." & vbNewLine & vbNewLine &
                "The Steady-State Operating Point option will run the steady-state simulation using the Standard Pump Curve. Then, the resulting operating point is used to dimensionalize the Four Quadrant Data Set. This allows the steady-state solution to be more accurate. The disadvantage of this method is that it distorts the Four Quadrant Curve. Flows far from BEP introduce severe distortion, causing significant impact on transient simulation results even though steady results are accurate." & vbNewLine & vbNewLine &
                "For either option, it is highly recommended to visually compare the shape of the resulting Four Quadrant Curve to the Standard Pump Curve (this comparison is provided below in the graphing area), and to run the model with both choices if the impact is not clear.",
                     MessageBoxButtons.OK, MessageBoxIcon.Information, Me, HelpSource.HelpEnum.FourQuad_Reference_Point, MessageBoxDefaultButton.Button1, Nothing)

  End Sub

  Private Sub BTN_Help_EstNs_Click(sender As Object, e As EventArgs)

    ShowMessage("A similar Four Quadrant Data Set is typically chosen by correlating to pump specific speed." & vbNewLine & vbNewLine &
                "This flyout will estimate the specific speed of the pump based on the Standard Pump Curve. With this estimate, the closest corresponding Four Quadrant Data Set can be automatically selected." & vbNewLine & vbNewLine &
                "Keep in mind that the suggested Four Quadrant Data Set may not always be the best choice. It is good practice to visually compare nearby Four Quadrant Data Sets with the Standard Pump Curve.",
                     MessageBoxButtons.OK, MessageBoxIcon.Information, Me, HelpSource.HelpEnum.FourQuad_Data_Suggestion, MessageBoxDefaultButton.Button1, Nothing)

  End Sub

#End Region

#Region "User Entry"

  Private Sub LBL_Ns_SuggestedSet_TextChanged(sender As Object, e As EventArgs)

    ' The select button is usable only when a suggested set is shown, so it cannot act on an empty
    ' suggestion.
    If LBL_Ns_SuggestedSet.Text = "" Then
      BTN_Est_Select.Enabled = False
    Else
      BTN_Est_Select.Enabled = True
    End If

  End Sub

  Private Sub OPT_AngleType_A_CheckedChanged(sender As Object, e As EventArgs)

    If loadFlag = False Then

      ' Only the button becoming checked redraws; the event raised when a button is unchecked is
      ' skipped, so switching angle type draws once rather than twice.
      If OPT_AngleType_A.Checked = True Then
        'Update Graphs
        DrawAndTransfer4QGraph(8)
        ' Compare graphs are redrawn after the four-quadrant graph so they reflect its updated
        ' data.
        DrawAllCompareGraphs()
      End If

    End If

  End Sub

  Private Sub OPT_AngleType_B_CheckedChanged(sender As Object, e As EventArgs)

    If loadFlag = False Then

      ' Mirrors the A handler, redrawing only when this button becomes checked.
      If OPT_AngleType_B.Checked = True Then
        'Update Graphs
        DrawAndTransfer4QGraph(8)
        DrawAllCompareGraphs()
      End If

    End If

  End Sub

  Private Sub BTN_Help_Click(sender As Object, e As EventArgs)

    HelpSource.RENVEVIAHelp.Item(HelpSource.HelpEnum.FourQuad_Selection).OpenHelpFile()

  End Sub

  Private Sub FilterDatSet_CheckedChanged(sender As Object, e As EventArgs)

    If loadFlag = False Then
      ' Changing a filter rebuilds the dataset list, except during loading when the list is filled
      ' elsewhere.
      Load4QOptionsIntoCombobox()
    End If

  End Sub


#Region "Suggestion Flyout"

  Private Sub ShowPopupMessage(Message As String, Control As Control, AnchorType As PopupToolWindowAnchor)

    ' Anchoring to the given control positions the popup beside it on the side named by
    ' AnchorType.
    FLY_InfoPopup.OwnerControl = Control
    FLY_InfoPopup.Options.AnchorType = AnchorType
    LBL_InfoPopup.Text = Message

    ' A fixed 220 by 50 size is used for every message, so longer text is not given extra room.
    FLY_InfoPopup.Width = 220
    FLY_InfoPopup.Height = 50 'Altered by trial

    FLY_InfoPopup.ShowBeakForm()

  End Sub

#End Region

#Region "4QP Test Point Control"

  Private Sub TXT_4QOPTestVal_LostFocus(sender As Object, e As EventArgs)

    Dim POPTarget As Single = -1

    ' Only whole test points from the trackbar minimum up to its maximum are accepted; a fractional entry is
    ' floored, so 3.7 selects point 3.
    If Single.TryParse(TXT_4QOPTestVal.Text, POPTarget) AndAlso POPTarget >= TRK_4QOP.Minimum AndAlso POPTarget <= TRK_4QOP.Maximum Then
      ' Floor returns a Double, narrowed here to Integer; an entry of 3.7 gives 3 for both the
      ' field and the trackbar.
      _4QOPTestPoint = Floor(POPTarget)
      TRK_4QOP.Value = Floor(POPTarget)

      ' Compare graphs are refreshed only after an accepted value; a rejected entry leaves the
      ' graphs as they were.
      DrawAllCompareGraphs()
    Else
      ' Unparsable or out-of-range input, such as text or a value above Maximum, is replaced by
      ' the trackbar's current value, so the textbox never keeps an invalid entry.
      TXT_4QOPTestVal.Text = TRK_4QOP.Value
    End If

  End Sub

#End Region

#End Region

#Region "Grid"

  Private Sub GRD_FourQuad_MouseWheel(sender As Object, e As MouseEventArgs)

    With GRD_FourQuad

      ' Each wheel event moves the top row by five in the direction of Delta, whatever the size of
      ' Delta; upward moves require TopRow of at least 1, and downward moves require that the
      ' bottom row has not reached the row count.
      If e.Delta > 0 And .TopRow >= 1 Then 'We do take into account the scroll up
        .TopRow -= 5
      ElseIf e.Delta < 0 And .BottomRow < .Rows Then  'We do take into account the scroll down
        .TopRow += 5
      End If

    End With

  End Sub

#End Region

#Region "PLOTTING CONTROLS ------------------------------------------------------------------------------------------------"

  Private Function GetNumberOfDecimals(ByVal ValueIn As Single) As Integer

    ' Display decimals shrink as magnitude grows: 150 gives 0, 25 gives 1, 3.5 gives 2, and 0.5
    ' gives 3; any negative value also falls through to 3.
    If ValueIn >= 100 Then
      Return 0
    ElseIf ValueIn >= 10 Then
      Return 1
    ElseIf ValueIn >= 1 Then
      Return 2
    Else
      Return 3
    End If

  End Function

  Private Sub QG_AxisScaleChanged(sender As Object, e As DevExpress.XtraCharts.AxisScaleChangedEventArgs)

    ' Axis scale changes on quick graphs are handled by a common routine shared with other charts.
    CommonControls.QuickGraphAxisChangedEvent(sender, e)

  End Sub

  'Remnants from original function, Unit integers retained
  Private Function GetFlowUnitFamily(FlowTypeIn As GlobalDeclarations.FlowTypeEnum) As Integer

    ' Maps a flow type to a unit family number: volume flow gives 4, mass flow 5 and velocity 3;
    ' any other type returns the Integer default of 0.
    If FlowTypeIn = GlobalDeclarations.FlowTypeEnum.TYPE_VOLFLOW Then
      Return 4 '  VolumeFlowUnits
    ElseIf FlowTypeIn = GlobalDeclarations.FlowTypeEnum.TYPE_MASSFLOW Then
      Return 5 '  MassFlowUnits
    ElseIf FlowTypeIn = GlobalDeclarations.FlowTypeEnum.TYPE_VELOCITY Then
      Return 3 '  Velocity
    End If

  End Function

  Private Function GetPressureUnitFamily(PressureTypeIn As GlobalDeclarations.PressureTypeEnum) As Integer

    ' Only the pressure type maps to family 6; every other pressure type returns 0.
    If PressureTypeIn = GlobalDeclarations.PressureTypeEnum.TYPE_PRESSURE Then
      Return 6 'PressureUnits
    Else
      Return 0
    End If

  End Function

#End Region

End Class
