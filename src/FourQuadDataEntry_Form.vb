' Drives the four-quadrant entry form's comparison graphs, the steady-state operating point
' trackbar, the inertia estimation inputs and the Y-axis scaling flyout. The trackbar is sized and
' placed under the chart of the selected tab by turning that chart's axis range corners into
' pixels. Its value is mirrored into a text box and into _4QOPTestPoint, and releasing the mouse
' redraws the graphs. Every redraw goes through DrawAllCompareGraphs, which re-places the trackbar
' again when the steady-state option is checked. Separate transfer routines copy the option
' buttons and text boxes onto the junction's pump object. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors

Partial Public Class FourQuadDataEntry_Form
    Inherits System.Windows.Forms.Form

#Region "4Q Tab1 Code (non-graph)"

    ''' <summary>
    ''' iTab is the curve tab index: 0 head, 1 efficiency, 2 power. Tab 3 leaves the trackbar where
    ''' it is. With no drawable graph the trackbar is shown at a fixed spot instead of being fitted
    ''' to a chart.
    ''' </summary>
    Private Sub Place4QOPTrackbar(iTab As Integer)
        Dim QuadOpLocLBP As ControlCoordinates
        Dim QuadOpLocUBP As ControlCoordinates
        Dim HGLimit As Double

        If canDrawGraph Then

            If OPT_TransMeth_SSOP.Checked Then

                Select Case iTab
                    Case 0 ' Head
                        If GRA_Head.Diagram Is Nothing Then Exit Sub
                        ' DiagramToPoint turns the axis minimum corner (LBP) and maximum corner
                        ' (UBP) into pixel points on the chart. Their X gap becomes the trackbar
                        ' width, so each tick lines up with the X axis.
                        QuadOpLocLBP = CType(GRA_Head.Diagram, XYDiagram).DiagramToPoint(GRA_Head.AxisX.WholeRange.MinValue, GRA_Head.AxisY.WholeRange.MinValue)
                        QuadOpLocUBP = CType(GRA_Head.Diagram, XYDiagram).DiagramToPoint(GRA_Head.AxisX.WholeRange.MaxValue, GRA_Head.AxisY.WholeRange.MaxValue)
                        HGLimit = GRA_Head.AxisX.WholeRange.MaxValue
                    Case 1 ' Efficiency
                        If GRA_Efficiency.Diagram Is Nothing Then Exit Sub
                        QuadOpLocLBP = CType(GRA_Efficiency.Diagram, XYDiagram).DiagramToPoint(GRA_Efficiency.AxisX.WholeRange.MinValue, GRA_Efficiency.AxisY.WholeRange.MinValue)
                        QuadOpLocUBP = CType(GRA_Efficiency.Diagram, XYDiagram).DiagramToPoint(GRA_Efficiency.AxisX.WholeRange.MaxValue, GRA_Efficiency.AxisY.WholeRange.MaxValue)
                        HGLimit = GRA_Efficiency.AxisX.WholeRange.MaxValue
                    Case 2 ' Power
                        If GRA_Power.Diagram Is Nothing Then Exit Sub
                        QuadOpLocLBP = CType(GRA_Power.Diagram, XYDiagram).DiagramToPoint(GRA_Power.AxisX.WholeRange.MinValue, GRA_Power.AxisY.WholeRange.MinValue)
                        QuadOpLocUBP = CType(GRA_Power.Diagram, XYDiagram).DiagramToPoint(GRA_Power.AxisX.WholeRange.MaxValue, GRA_Power.AxisY.WholeRange.MaxValue)
                        HGLimit = GRA_Power.AxisX.WholeRange.MaxValue
                    Case 3 ' 4Q
                        Exit Sub
                End Select

                ' The range is only changed when both MinX and the chart's X maximum exceed
                ' GetSpecialOutputFlags(0, False). Otherwise the trackbar keeps its earlier
                ' Minimum and Maximum.
                If MinX > GetSpecialOutputFlags(0, False) And HGLimit > GetSpecialOutputFlags(0, False) Then

                    ' Adjust if necessary so Steady State Operating point is inside the chart's whole range. If not, track bar exceeds limits.
                    If Math.Floor(MinX) < TRK_4QOP.Maximum Then TRK_4QOP.Minimum = CInt(Math.Floor(MinX)) Else TRK_4QOP.Minimum = TRK_4QOP.Maximum - 1
                    ' Minimum is set first against the old Maximum, then Maximum against the new
                    ' Minimum, so the two always stay at least one apart. Example: MinX 12.7,
                    ' HGLimit 300.4, old Maximum 100 gives Minimum 12, then Maximum 300. With MinX
                    ' 150 instead, Minimum becomes 99 and Maximum 300.
                    If Math.Floor(HGLimit) > TRK_4QOP.Minimum Then TRK_4QOP.Maximum = CInt(Math.Floor(HGLimit)) Else TRK_4QOP.Maximum = TRK_4QOP.Minimum + 1
                End If

                ' The value is set only after the range is final, so the out-of-range reset in
                ' SetSSOPValueOnTrackbar checks the new limits.
                SetSSOPValueOnTrackbar()
                _4QOP = True
                TRK_4QOP.Visible = True
                PNL_SSOP.Visible = True
                ' Both X and Y are measured from GRA_Head for every tab. If the computed spot is
                ' off the page, fixed fallbacks of 87 (left) and 277 (top) are used. The value
                ' panel sits 55 px left of and 15 px above the trackbar.
                TRK_4QOP.Left = GRA_Head.Left + QuadOpLocLBP.Point.X ' the chart's pixels, in the tab page
                TRK_4QOP.Width = QuadOpLocUBP.Point.X - QuadOpLocLBP.Point.X
                TRK_4QOP.Top = GRA_Head.Bottom - 25
                If TRK_4QOP.Left < 0 Then TRK_4QOP.Left = 87
                If TRK_4QOP.Top < 250 Then TRK_4QOP.Top = 277
                PNL_SSOP.Location = New Point(TRK_4QOP.Left - 55, TRK_4QOP.Top - 15)
            End If
        Else
            ' Fixed placement used when no chart can be drawn.
            _4QOP = True
            TRK_4QOP.Location = New Point(20, 280)
            PNL_SSOP.Location = New Point(TRK_4QOP.Left - 55, TRK_4QOP.Top - 15)
            TRK_4QOP.Visible = True
            PNL_SSOP.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Only a release redraws the graphs, not every value change while dragging.
    ''' </summary>
    Private Sub TRK_4QOP_MouseUp(sender As Object, e As MouseEventArgs)


        ' A value of 0 is treated as unset and replaced by half of Maximum, e.g. Maximum 300 gives
        ' 150.
        If TRK_4QOP.Value = 0 Then TRK_4QOP.Value = Math.Floor(TRK_4QOP.Maximum / 2)
        _4QOPTestPoint = TRK_4QOP.Value
        DrawAllCompareGraphs()


    End Sub

    Private Sub TRK_4QOP_ValueChanged(sender As Object, e As EventArgs)
        ' Keeps the text box in step with each value change, including ones made in code.
        TXT_4QOPTestVal.Text = CommonNumbers.CSingle(TRK_4QOP.Value)
    End Sub

    ' Does not fire when drop down menu closes.
    Private Sub FLY_4QData_Hidden(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs)

        ' The shown and hidden handlers both re-place the trackbar, because the flyout can move
        ' the charts.
        If canDrawGraph Then Place4QOPTrackbar(TAB_Curve.SelectedIndex)

    End Sub

    Private Sub FLY_4QData_Shown(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs)

        If canDrawGraph Then Place4QOPTrackbar(TAB_Curve.SelectedIndex)

    End Sub

    Private Sub SetSSOPValueOnTrackbar()
        ' When the on-entry flag, existing output and loadFlag all hold, the value is taken from
        ' the pump's output operating-point flow. It is read as volume or mass flow to match
        ' FlowType, in the pump's flow units. Only element 1 of each array is used.
        If (FourQuadParams.FourQuadSSOPOnEntry And ComponentData.OutputData.IsThereOutput And loadFlag) Then
            Dim JStart(1) As Integer
            Dim JVar(1) As Double
            JStart(1) = FormJctObj.JctIndex
            Call GetPumpSumOutputVars(1, JStart, JVar, If(FormJctObj.JPump.FlowType = PumpUnitFlowType.VolumeFlowRate, GlobalDeclarations.pumpsumOutputEnum.H_OP_Flow, GlobalDeclarations.pumpsumOutputEnum.H_OP_MassFlow), FormJctObj.JPump.FlowUnits, 0, False, True, -1, False)
            ' A result below 1 counts as no usable output. It falls back to the stored test point
            ' if that is positive, otherwise to half of Maximum.
            If JVar(1) < 1 Then
                If _4QOPTestPoint > 0 Then
                    TRK_4QOP.Value = _4QOPTestPoint
                Else
                    TRK_4QOP.Value = Math.Floor(TRK_4QOP.Maximum / 2)
                End If
            Else
                ' The flow is rounded to two decimals and then made an integer, e.g. 123.456
                ' becomes "123.46" and then 123.
                TRK_4QOP.Value = CInt(FormatNumber(JVar(1), 2))
            End If
        Else
            ' A stored point outside the trackbar's range is reset to half of Maximum (or to Minimum,
            ' where that is higher) in _4QOPTestPoint, the trackbar and the text box, so all three agree.
            If _4QOPTestPoint > TRK_4QOP.Maximum OrElse _4QOPTestPoint < TRK_4QOP.Minimum Then
                ' Example: Minimum 12, Maximum 300, stored 400 gives Max(12, 150) = 150. With
                ' Minimum 200 it gives 200.
                _4QOPTestPoint = Math.Max(TRK_4QOP.Minimum, Math.Floor(TRK_4QOP.Maximum / 2))
                TRK_4QOP.Value = _4QOPTestPoint
                TXT_4QOPTestVal.Text = _4QOPTestPoint
            Else
                TRK_4QOP.Value = _4QOPTestPoint
                TXT_4QOPTestVal.Text = _4QOPTestPoint
            End If
        End If
    End Sub

    Private Sub OPT_Est_FlowVol_CheckedChanged(sender As Object, e As EventArgs)
        ' Reloads the flow unit list with volumetric units.
        Load_VolumetricFlowRate_Units(CMB_Est_FlowUnits)
    End Sub

    Private Sub OPT_Est_FlowMass_CheckedChanged(sender As Object, e As EventArgs)

        If OPT_Est_FlowMass.Checked = True Then
            ' Mass flow is accepted only when GetSpecialOutputFlags(0, False) is below rho.
            ' Otherwise the volume option is checked again, which reloads volumetric units through
            ' its own handler.
            If GetSpecialOutputFlags(0, False) < rho Then
                Load_MassFlowRate_Units(CMB_Est_FlowUnits)
            Else
                OPT_Est_FlowVol.Checked = True
            End If
        End If
    End Sub

    Private Sub OPT_Est_HeadHGL_CheckedChanged(sender As Object, e As EventArgs)
        ' Switches the head unit list and the frame caption between length (head) and differential
        ' pressure.
        Load_Length_Units(CMB_Est_HeadUnits)
        FRM_Est_Head.Text = "Head (per stage)"
    End Sub

    Private Sub OPT_Est_HeadPress_CheckedChanged(sender As Object, e As EventArgs)
        Load_PressureDifferential_Units(CMB_Est_HeadUnits)
        FRM_Est_Head.Text = "Pressure (per stage)"
    End Sub

    Private Sub FourQuadDataEntryForm_LocationChanged(sender As Object, e As EventArgs)
        ' Hiding and re-showing the open flyout makes its beak form follow the form after a move.
        If FLY_EstNs.IsPopupOpen Then
            FLY_EstNs.HideBeakForm(True)
            FLY_EstNs.ShowBeakForm(True)
        End If
    End Sub


    Private Sub FourQuadDataEntryForm_MouseUp(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub FourQuadDataEntryForm_Move(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Inputs are validated first. The calculated Ns then picks the suggested four-quadrant data
    ''' set, which is selected in the source list, labelled, and followed by copying the estimation
    ''' inputs into FormJctObj.
    ''' </summary>
    Private Sub BTN_Est_Select_Click(sender As Object, e As EventArgs)
        Dim SSID As Integer
        If Not EstimationNumbersOK() Then Exit Sub
        SSID = FormJctObj.JPump.GetSuggested4QDataSetIndex(NsCalculated, True)
        CMB_FourQuadDataSource.AFTListSetSelectedItem(SSID, True)
        LBL_Ns_SuggestedSet.Text = Pump_Mod.GetPumpFourQuadText(SSID, False)
        FLY_EstNs.HideBeakForm()
        TransferEstimationDataToFormObj(FormJctObj)
    End Sub

    ''' <summary>
    ''' Only members of formObjIn.JPump are changed. A blank text box leaves its stored value and
    ''' its units untouched.
    ''' </summary>
    Private Sub TransferEstimationDataToFormObj(ByRef formObjIn As JunctionCommon)

        ' Estimation Tab
        With formObjIn.JPump ' No use in transferring the check groups
            ' A single-line If...Else If: when neither option is checked, the stored value stays
            ' as it was.
            If OPT_Est_MC.Checked Then .InertiaEstimate_isCustom = False Else If OPT_Est_Custom.Checked Then .InertiaEstimate_isCustom = True

            If OPT_Est_FlowVol.Checked Then .InertiaEstimate_FlowType = PumpUnitFlowType.VolumeFlowRate Else If OPT_Est_FlowMass.Checked Then .InertiaEstimate_FlowType = PumpUnitFlowType.MassFlowRate
            If OPT_Est_HeadHGL.Checked Then .InertiaEstimate_PressType = PumpUnitPressureType.HeadHGL Else If OPT_Est_HeadPress.Checked Then .InertiaEstimate_PressType = PumpUnitPressureType.Pressure

            If Not String.IsNullOrEmpty(TXT_Est_Flow.Text) Then
                .InertiaEstimate_RatedFlow = CSng(TXT_Est_Flow.Text)
                .InertiaEstimate_RatedFlowUnits = CMB_Est_FlowUnits.SelectedItem.ToString
            End If
            If Not String.IsNullOrEmpty(TXT_Est_Head.Text) Then
                .InertiaEstimate_RatedHead = CSng(TXT_Est_Head.Text)
                .InertiaEstimate_RatedHeadUnits = CMB_Est_HeadUnits.SelectedItem.ToString
            End If

            ' The stage count is copied every time, unlike the optional values below.
            .InertiaEstimate_NumStages = CMB_Est_NumStages.SelectedItem.ToString

            If Not String.IsNullOrEmpty(TXT_Est_Speed.Text) Then .InertiaEstimate_RatedSpeed = CSng(TXT_Est_Speed.Text)

            ' Both impeller diameters are needed. If either is blank the diameters are kept and
            ' the units are set to "None".
            If Not String.IsNullOrEmpty(TXT_Est_DiamMax.Text) And Not String.IsNullOrEmpty(TXT_Est_DiamAct.Text) Then
                .InertiaEstimate_ImpellerMax = CSng(TXT_Est_DiamMax.Text)
                .InertiaEstimate_ImpellerActual = CSng(TXT_Est_DiamAct.Text)
                .InertiaEstimate_ImpellerUnits = CMB_Est_ImpellerDiamUnits.SelectedItem.ToString
            Else
                .InertiaEstimate_ImpellerUnits = "None"
            End If
        End With

    End Sub

    ''' <summary>
    ''' Refills the per-stage head from BEPHead divided by the chosen stage count, rounded to a
    ''' whole number. Example: BEPHead 300 with a unit factor of 1 and 3 stages gives "100".
    ''' Comparing with Nothing treats an empty box as Nothing, so a blank box is left alone.
    ''' </summary>
    Private Sub CMB_Est_NumStages_DropDownClosed(sender As Object, e As EventArgs)
        If TXT_Est_Head.Text <> Nothing Then
            If IsNumeric(TXT_Est_Head.Text) Then
                If FormJctObj.JPump.PressureType = PumpUnitPressureType.HeadHGL Then
                    TXT_Est_Head.Text = FormatNumber(BEPHead * Convert_From_ft(FormJctObj.JPump.PressureUnits) / CSingle(CMB_Est_NumStages.SelectedItem), 0)
                ElseIf FormJctObj.JPump.PressureType = PumpUnitPressureType.Pressure Then
                    ' In pressure mode, head is converted to pressure with HtoPressure for the
                    ' upstream pipe, then to the pump's pressure units.
                    TXT_Est_Head.Text = FormatNumber(BEPHead * HtoPressure(FormJctObj.GetUpstreamPipeIndex) * Convert_From_psid(FormJctObj.JPump.PressureUnits) / CSingle(CMB_Est_NumStages.SelectedItem), 0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each transform option sets a transform type and a rated condition. The user-defined point
    ''' keeps BEP rated conditions.
    ''' </summary>
    Private Sub Transfer4QInfoToFormObj(ByRef formJctObjIn As JunctionCommon)
        With formJctObjIn.JPump

            ' Tranformation Tab
            If OPT_TransMeth_BEP.Checked Then
                .FourQuadEntry_TransformType = FourQuadTransType.atBEP
                .FourQuadRatedConditions = FourQuadRatedCond.atBEP
            ElseIf OPT_TransMeth_SSOP.Checked Then
                .FourQuadEntry_TransformType = FourQuadTransType.atSteadyStateOP
                .FourQuadRatedConditions = FourQuadRatedCond.atSteadyState
            ElseIf OPT_TransMeth_Custom.Checked Then
                .FourQuadEntry_TransformType = FourQuadTransType.atUserDefinedOP
                .FourQuadRatedConditions = FourQuadRatedCond.atBEP
            End If

            ' In custom mode, a blank or non-numeric flow is stored as -1.
            If OPT_TransMeth_Custom.Checked Then
                If Not String.IsNullOrEmpty(TXT_TransMeth_Flow.Text) Then
                    If IsNumeric(TXT_TransMeth_Flow.Text) Then
                        .FourQuadEntry_TransformFlow = CSng(TXT_TransMeth_Flow.Text)
                    Else
                        .FourQuadEntry_TransformFlow = -1
                    End If
                Else
                    .FourQuadEntry_TransformFlow = -1
                End If
            End If

            ' A test point of -1 is not copied, so the pump keeps its earlier tested point.
            If _4QOPTestPoint <> -1 Then .FourQuadEntry_TransformTestedOP = _4QOPTestPoint
        End With

    End Sub

    ''' <summary>
    ''' Curves 1 to 3 are drawn with one shared text size. The trackbar is touched only when the
    ''' steady-state option is checked, and hidden when graphs cannot be drawn.
    ''' </summary>
    Private Sub DrawAllCompareGraphs()
        Dim TextSize As Single

        TextSize = GraphTextSize()

        Draw4QCompareCurve(1, TextSize)
        Draw4QCompareCurve(2, TextSize)
        Draw4QCompareCurve(3, TextSize)

        If OPT_TransMeth_SSOP.Checked Then

            ' If the graphs are all displayed, then ok to draw trackbar
            If canDrawGraph Then
                Place4QOPTrackbar(TAB_Curve.SelectedIndex)
            Else
                TRK_4QOP.Visible = False
                PNL_SSOP.Visible = False
            End If
        End If

    End Sub

#End Region

#Region "4Q Comparison Curves Tab"

    Private Sub GRA_Head_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub GRA_Power_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub GRA_Efficiency_MouseWheel(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub GRA_Efficiency_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub BTN_CopyImage_Click(sender As Object, e As EventArgs)
        ' Any error while copying is skipped silently. Tab 3 copies the four-quadrant chart.
        On Error Resume Next
        Select Case TAB_Curve.SelectedIndex
            Case 0 ' Head
                CopyGraph(GRA_Head)
            Case 1 ' Efficiency
                CopyGraph(GRA_Efficiency)
            Case 2 ' Power
                CopyGraph(GRA_Power)
            Case 3 ' 4Q
                CopyGraph(GRA_4Q)
        End Select
    End Sub

    Private Sub BTN_CopySet_Click(sender As Object, e As EventArgs)
        ' Same as the image copy, but copies the selected chart's data. Errors are ignored.
        On Error Resume Next
        Select Case TAB_Curve.SelectedIndex
            Case 0 ' Head
                CopyGraphData(GRA_Head, Nothing)
            Case 1 ' Efficiency
                CopyGraphData(GRA_Efficiency, Nothing)
            Case 2 ' Power
                CopyGraphData(GRA_Power, Nothing)
            Case 3 ' 4Q
                CopyGraphData(GRA_4Q, Nothing)
        End Select
    End Sub

    Private Sub FLY_EstNs_Hiding(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs)
        ' The chevron images are shown again on hiding and hidden on showing (below), so they only
        ' appear while the estimation flyout is closed.
        IMG_LeftDownChev.Visible = True
        IMG_RightDownChev.Visible = True
    End Sub

    Private Sub FLY_EstNs_Showing(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs)
        IMG_LeftDownChev.Visible = False
        IMG_RightDownChev.Visible = False
    End Sub

    Private Sub BTN_ScaleCANCEL_Click(sender As Object, e As EventArgs)
        FLY_GraphScale.HideBeakForm()
    End Sub

    ''' <summary>
    ''' Toggles the scaling flyout open or closed.
    ''' </summary>
    Private Sub BTN_AdjustGraph_Click(sender As Object, e As EventArgs)
        If FLY_GraphScale.IsPopupOpen Then
            FLY_GraphScale.HideBeakForm()
        Else
            FLY_GraphScale.ShowBeakForm()
        End If
    End Sub

#End Region

#Region "Change to Automatic Scaling"

    Private Sub BTN_ScaleAUTO_Click(sender As Object, e As EventArgs)
        ' Turns automatic scaling back on for the selected tab only, then redraws.
        AutomaticallyScale(TAB_Curve.SelectedIndex) = True
        FLY_GraphScale.HideBeakForm()
        DrawAllCompareGraphs()
    End Sub

#End Region

#Region "Change to User Specified Scaling"

    Private Sub BTN_ScaleOK_Click(sender As Object, e As EventArgs)
        ' Checks run in order: minimum present, maximum present, minimum numeric, maximum numeric,
        ' maximum not below minimum. The first failure warns and focuses its box. Equal limits
        ' pass. Example: min 10, max 5 focuses the maximum box.
        If TextExists(TXT_scaleMin) = False Then
            ShowMessage("Minimum Y-value is missing.", , MessageBoxIcon.Warning, Me)
            TXT_scaleMin.Focus()
        Else
            If TextExists(TXT_scaleMax) = False Then
                ShowMessage("Maximum Y-value is missing.", , MessageBoxIcon.Warning, Me)
                TXT_scaleMax.Focus()
            Else
                If Not IsNumeric(TXT_scaleMin.Text) Then
                    ShowMessage("Y-Scale must be a number.", , MessageBoxIcon.Warning, Me)
                    TXT_scaleMin.Focus()
                Else
                    If Not IsNumeric(TXT_scaleMax.Text) Then
                        ShowMessage("Y-Scale must be a number.", , MessageBoxIcon.Warning, Me)
                        TXT_scaleMax.Focus()
                    Else
                        If CommonNumbers.CDouble(TXT_scaleMax.Text) < CommonNumbers.CDouble(TXT_scaleMin.Text) Then
                            ShowMessage("Maximum must be greater than minimum.", , MessageBoxIcon.Warning, Me)
                            TXT_scaleMax.Focus()
                        Else
                            ' Turns automatic scaling off for the selected tab only.
                            AutomaticallyScale(TAB_Curve.SelectedIndex) = False
                            ' The limits are stored as a PointF(min, max), fractions kept.
                            YScale(TAB_Curve.SelectedIndex) = New PointF(CSng(CommonNumbers.CDouble(TXT_scaleMin.Text)), CSng(CommonNumbers.CDouble(TXT_scaleMax.Text)))
                            FLY_GraphScale.HideBeakForm()
                            DrawAllCompareGraphs()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' True for any non-empty text, whitespace included. Numeric checks are left to the caller.
    ''' </summary>
    Private Function TextExists(txtbox As TextBox) As Boolean
        If Not String.IsNullOrEmpty(txtbox.Text) Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    Private Sub OPT_RatioOf1_CheckedChanged(sender As Object, e As EventArgs)
        ' With a ratio of 1 the ratio panel is hidden and the impeller frame shrinks to 110 px. A
        ' trimmed impeller widens it to 409 px to show the panel.
        PNL_ImpellerRatio.Visible = False
        FRM_Est_Impeller.Width = 110
    End Sub

    Private Sub OPT_ImpellerTrimmed_CheckedChanged(sender As Object, e As EventArgs)
        PNL_ImpellerRatio.Visible = True
        FRM_Est_Impeller.Width = 409
    End Sub
End Class
