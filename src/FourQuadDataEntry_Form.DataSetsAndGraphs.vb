Imports DevExpress.XtraCharts

Partial Public Class FourQuadDataEntry_Form

    Friend FormJctObj As JunctionCommon 'the form's copy of the pump junction; OK stores it
    Private canDrawGraph As Boolean 'the pump has a standard curve
    Private MinX As Double 'the smallest flow drawn
    Private _4QOP As Boolean 'the test point trackbar is shown
    Private BEPHead As Double 'ft
    Private rho As Double 'lbm/ft3
    Private NsCalculated As Double
    ''' <summary>
    ''' These are indexed by the Tab argument of PlotGraph: 0 to 2 for the Head, Efficiency and
    ''' Power graphs, and 3 for GRA_4Q.
    ''' </summary>
    Private AutomaticallyScale() As Boolean = {True, True, True, True} 'by tab
    Private YScale(3) As PointF 'the user's Y scale by tab: (minimum, maximum)
    Private FourQuadRows As New List(Of Double()) 'the grid's rows: angle, WH, WB

    Friend Sub New(ByVal Jct As JunctionCommon)
        Call InitializeComponent()
        ' The form edits a clone, so the junction in JctObj is left unchanged unless OK stores the
        ' clone back.
        FormJctObj = Jct.Clone
    End Sub

    Private Sub FourQuadDataEntry_Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' loadFlag holds off the change handlers while the controls are filled, and it is cleared
        ' only after ShowDataSet has drawn once.
        loadFlag = True
        rho = SystemData.ProjectFluid(1).Density
        Me.Text = "Four Quadrant Data - Pump J" & FormJctObj.JctIndex & " (" & FormJctObj.JctName & ")"
        With FormJctObj.JPump
            ' Interpolate reads a pair of neighbouring points, so the curve needs at least two
            ' points.
            canDrawGraph = .Curve.Count > 1
            ' Index 1 of BEP() is the pump's head in its own units, and HeadInFeet converts it.
            If canDrawGraph Then BEPHead = HeadInFeet(.BEP()(1))
            OPT_AngleType_A.Checked = Not .FourQuadAngleTypeB
            OPT_AngleType_B.Checked = .FourQuadAngleTypeB
            OPT_TransMeth_BEP.Checked = .FourQuadEntry_TransformType = FourQuadTransType.atBEP
            OPT_TransMeth_SSOP.Checked = .FourQuadEntry_TransformType = FourQuadTransType.atSteadyStateOP
            OPT_TransMeth_Custom.Checked = .FourQuadEntry_TransformType = FourQuadTransType.atUserDefinedOP
            If .FourQuadEntry_TransformFlow > 0 Then TXT_TransMeth_Flow.Text = CStr(.FourQuadEntry_TransformFlow)
            LBL_TransMeth_FlowUnits.Text = .FlowUnits
            '...an unset test point starts at half the largest flow...
            _4QOPTestPoint = .FourQuadEntry_TransformTestedOP
            ' For example, curve flows 0, 500 and 1250 give Floor(1250 / 2) = 625. Without a
            ' usable curve, the stored value is kept even when it is zero or below.
            If _4QOPTestPoint <= 0 AndAlso canDrawGraph Then _4QOPTestPoint = CInt(Math.Floor(.Curve.Max(Function(P) P(0)) / 2))

            OPT_Est_Custom.Checked = .InertiaEstimate_isCustom
            OPT_Est_MC.Checked = Not .InertiaEstimate_isCustom
            ' A saved rated flow above zero brings back the saved estimation inputs; otherwise
            ' ShowEstimationFromCurve fills them from the curve.
            If .InertiaEstimate_RatedFlow > 0 Then
                Call ShowEstimation(.InertiaEstimate_FlowType, .InertiaEstimate_RatedFlow, .InertiaEstimate_RatedFlowUnits, .InertiaEstimate_PressType,
                                    .InertiaEstimate_RatedHead, .InertiaEstimate_RatedHeadUnits, .InertiaEstimate_NumStages, .InertiaEstimate_RatedSpeed)
            Else
                Call ShowEstimationFromCurve()
            End If
            Call Load_Length_Units(CMB_Est_ImpellerDiamUnits)
            ' An empty unit or "None" means no trim: ratio 1 is chosen and inches is selected in
            ' the units box.
            If .InertiaEstimate_ImpellerUnits = "" OrElse .InertiaEstimate_ImpellerUnits = "None" Then
                OPT_RatioOf1.Checked = True
                Call CommonControls.Change_ComboBox_ListIndex(CMB_Est_ImpellerDiamUnits, "inches", False, False, False)
            Else
                OPT_ImpellerTrimmed.Checked = True
                TXT_Est_DiamMax.Text = CStr(.InertiaEstimate_ImpellerMax)
                TXT_Est_DiamAct.Text = CStr(.InertiaEstimate_ImpellerActual)
                Call CommonControls.Change_ComboBox_ListIndex(CMB_Est_ImpellerDiamUnits, .InertiaEstimate_ImpellerUnits, False, False, False)
            End If
        End With
        ' This is set here as well because CheckedChanged does not fire when the assignments above
        ' leave a radio's state unchanged.
        TXT_TransMeth_Flow.Enabled = OPT_TransMeth_Custom.Checked
        ' The combo is filled while loadFlag is still True, so its SelectedIndexChanged does not
        ' draw; ShowDataSet then draws once.
        Call Load4QOptionsIntoCombobox()
        Call ShowDataSet()
        loadFlag = False
    End Sub

    ''' <summary>The pump's head (or pressure rise) in its own units, as feet of the fluid.</summary>
    Private Function HeadInFeet(ByVal Head As Double) As Double
        If FormJctObj.JPump.PressureType = PumpUnitPressureType.Pressure Then
            ' A pressure rise is first converted to psid and then to feet through HtoPressure of
            ' the pump's upstream pipe; a head goes straight to feet.
            Return Head / Convert_From_psid(FormJctObj.JPump.PressureUnits) / HtoPressure(FormJctObj.GetUpstreamPipeIndex)
        End If
        Return Head / Convert_From_ft(FormJctObj.JPump.PressureUnits)
    End Function

#Region "Data sets and the 4Q graph"

    ''' <summary>Lists the data sets whose quality group's filter is checked, and User Specified.</summary>
    Private Sub Load4QOptionsIntoCombobox()
        Dim Chosen As Integer = FormJctObj.JPump.FourQuadDataSet
        ' The current choice wins over the stored set, so refiltering keeps what the user picked,
        ' if it is still listed.
        If CMB_FourQuadDataSource.SelectedItem IsNot Nothing Then Chosen = CMB_FourQuadDataSource.AFTListSelectedValue
        Dim Listed As New List(Of Integer)

        CMB_FourQuadDataSource.BindStart()
        CMB_FourQuadDataSource.Items.Clear()
        ' Set numbers are 1-based: FourQuadSets(Index - 1) is listed under the value Index, and 0
        ' is kept for User Specified.
        For Index As Integer = 1 To FourQuadSets.Count
            Dim Quality As String = FourQuadSets(Index - 1).Quality
            ' A set is listed only when a checked filter box's text equals its quality exactly.
            If {CHK_Filter_Preferred, CHK_Filter_Acceptable}.Any(Function(C) C.Checked AndAlso C.Text = Quality) Then
                CMB_FourQuadDataSource.AFTListAdd(GetPumpFourQuadText(Index, True), Index)
                Listed.Add(Index)
            End If
        Next
        ' User Specified is added last whatever the filters are, so the list is never empty.
        CMB_FourQuadDataSource.AFTListAdd(GetPumpFourQuadText(0, True), 0)
        ' The list is closed before the selection is made; because RaiseChange is True, the
        ' handler redraws unless loadFlag is set.
        CMB_FourQuadDataSource.BindEnd()
        '...a set that is no longer listed gives way to User Specified...
        CMB_FourQuadDataSource.AFTListSetSelectedItem(If(Listed.Contains(Chosen), Chosen, 0), True)
    End Sub

    Private Sub CMB_FourQuadDataSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CMB_FourQuadDataSource.SelectedIndexChanged
        ' During Load, ShowDataSet is called directly once instead.
        If loadFlag = False Then Call ShowDataSet()
    End Sub

    ''' <summary>Shows the chosen set's rows in the grid (editable for User Specified) and redraws.</summary>
    Private Sub ShowDataSet()
        Dim Index As Integer = CMB_FourQuadDataSource.AFTListSelectedValue
        ' Value 0 shows the pump's own user rows, and value n shows FourQuadSets(n - 1).
        Dim Rows As List(Of Double()) = If(Index = 0, FormJctObj.JPump.FourQuadUserData, FourQuadSets(Index - 1).Rows)

        If Index = 0 AndAlso Rows.Count = 0 Then
            '...an empty user set offers the angles to fill in...
            GRD_FourQuad.Rows = 50
            ' (Row - 1) x 7.5 runs from 0 at row 1 to 360 at row 49; row 0 is not written.
            For Row As Integer = 1 To 49
                GRD_FourQuad.TextMatrix(Row, 0) = CStr((Row - 1) * 7.5)
                GRD_FourQuad.TextMatrix(Row, 1) = ""
                GRD_FourQuad.TextMatrix(Row, 2) = ""
            Next
        Else
            '...User Specified keeps empty rows after its own to grow into...
            GRD_FourQuad.Rows = If(Index = 0, Math.Max(50, Rows.Count + 2), Rows.Count + 1)
            ' For example, 10 user rows give Max(50, 12) = 50 grid rows, with rows 11 to 49 blank;
            ' a built-in set of 10 rows gets exactly 11 rows and none are blank.
            For Row As Integer = 1 To GRD_FourQuad.Rows - 1
                For Col As Integer = 0 To 2
                    ' The text is written with the invariant culture because
                    ' DrawAndTransfer4QGraph parses it back with the invariant culture.
                    GRD_FourQuad.TextMatrix(Row, Col) = If(Row > Rows.Count, "", Rows(Row - 1)(Col).ToString(Globalization.CultureInfo.InvariantCulture))
                Next
            Next
        End If
        ' Only User Specified can be edited; the built-in sets are shown as they are.
        GRD_FourQuad.ReadOnly = Index <> 0
        ' The 4Q graph reads the grid text, not Rows, and it rebuilds FourQuadRows, which the
        ' comparison graphs read next, so this order matters.
        Call DrawAndTransfer4QGraph(GraphTextSize)
        Call DrawAllCompareGraphs()
    End Sub

    Private Function GraphTextSize() As Single
        ' The expanded data panel leaves less room, so its graph text is 8 rather than 12.
        Return If(PNL_4QData.IsExpanded, 8, 12)
    End Function

    ''' <summary>
    ''' Keeps the grid's complete rows (angle, WH, WB) for the pump and draws WH and WB against the
    ''' angle in GRA_4Q.
    ''' </summary>
    Private Sub DrawAndTransfer4QGraph(ByVal TextSize As Single)
        Dim Values(2) As Double
        ' The list is rebuilt from scratch, so a row cleared in the grid drops out.
        FourQuadRows = New List(Of Double())
        For Row As Integer = 1 To GRD_FourQuad.Rows - 1
            Dim GridRow As Integer = Row
            ' A row is kept only when all three cells parse; All stops at the first failing cell,
            ' so a blank or partly filled row is skipped.
            If Enumerable.Range(0, 3).All(Function(Col) Double.TryParse(GRD_FourQuad.TextMatrix(GridRow, Col), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Values(Col))) Then
                ' Values is reused for every row, so each kept row is a clone.
                FourQuadRows.Add(CType(Values.Clone, Double()))
            End If
        Next
        ' Interpolate looks for the first row at or above X, so the rows must ascend by angle.
        FourQuadRows.Sort(Function(A, B) A(0).CompareTo(B(0)))

        Dim WH As New Series("WH"), WB As New Series("WB")
        For Each Row As Double() In FourQuadRows
            WH.Points.Add(New SeriesPoint(Row(0), Row(1)))
            WB.Points.Add(New SeriesPoint(Row(0), Row(2)))
        Next
        ' Tab 3 picks the Y scale kept for this graph.
        Call PlotGraph(GRA_4Q, "Four Quadrant Data (angle type " & If(OPT_AngleType_B.Checked, "B", "A") & ")", "Angle (deg)", "WH, WB", TextSize, 3, WH, WB)
    End Sub

    Private Sub GRD_FourQuad_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GRD_FourQuad.CellEndEdit
        ' Each edited cell rebuilds FourQuadRows before the comparison graphs use it.
        Call DrawAndTransfer4QGraph(GraphTextSize)
        Call DrawAllCompareGraphs()
    End Sub

    Private Sub PNL_4QData_Resized() Handles PNL_4QData.PanelExpanded, PNL_4QData.PanelContracted
        ' If the panel raises its events before the constructor has set FormJctObj, nothing is
        ' drawn.
        If FormJctObj Is Nothing Then Exit Sub
        Call DrawAndTransfer4QGraph(GraphTextSize)
        Call DrawAllCompareGraphs()
    End Sub

    ''' <summary>Puts the series in the graph with its titles; the Y axis is automatic or the tab's user scale.</summary>
    Private Sub PlotGraph(ByVal Graph As QuickGraph, ByVal Title As String, ByVal XTitle As String, ByVal YTitle As String, ByVal TextSize As Single, ByVal Tab As Integer, ByVal ParamArray Curves() As Series)
        ' The graph is rebuilt on every call, so its old series and titles are removed first.
        Graph.Series.Clear()
        Graph.Titles.Clear()
        Graph.Font = New Font(Graph.Font.FontFamily, TextSize)
        ' The title uses the graph's new font family and size, in bold.
        Graph.Titles.Add(New ChartTitle With {.Text = Title, .Font = New Font(Graph.Font, FontStyle.Bold)})
        For Each Curve As Series In Curves
            Graph.Series.Add(Curve)
        Next
        Graph.AxisX.Title.Text = XTitle
        Graph.AxisY.Title.Text = YTitle
        ' The user scale applies to the Y axis only; the X axis range is left to the chart.
        If AutomaticallyScale(Tab) Then
            Graph.AxisY.WholeRange.Auto = True
        Else
            Graph.AxisY.WholeRange.SetMinMaxValues(YScale(Tab).X, YScale(Tab).Y)
        End If
    End Sub

#End Region

#Region "Comparison graphs"

    ''' <summary>
    ''' Draws one comparison graph (1 Head, 2 Efficiency, 3 Power): the standard curve beside the
    ''' curve that the data set gives when made dimensional at the reference flow QR, at rated speed.
    ''' </summary>
    Private Sub Draw4QCompareCurve(ByVal Curve As Integer, ByVal TextSize As Single)
        ' Curve 1 to 3 picks the graph here, and later the column of the pump curve, the value
        ' formula and the Y title.
        Dim Graph As QuickGraph = {GRA_Head, GRA_Efficiency, GRA_Power}(Curve - 1)
        ' Without a standard curve the graph is only emptied of series, and its titles stay.
        If Not canDrawGraph Then
            Graph.Series.Clear()
            Exit Sub
        End If

        ' Interpolate needs the points ascending in flow. Column 0 is flow, and columns 1 to 3
        ' match Head, Efficiency and Power as the titles below name them.
        Dim Points As List(Of Double()) = FormJctObj.JPump.Curve.OrderBy(Function(P) P(0)).ToList
        Dim QR As Double = FormJctObj.JPump.BEP()(0)
        If OPT_TransMeth_SSOP.Checked AndAlso _4QOPTestPoint > 0 Then QR = _4QOPTestPoint
        ' QR starts as the BEP flow; for example, with BEP flow 800 and Custom checked but text
        ' "abc", QR stays 800.
        If OPT_TransMeth_Custom.Checked AndAlso IsNumeric(TXT_TransMeth_Flow.Text) AndAlso CommonNumbers.CDouble(TXT_TransMeth_Flow.Text) > 0 Then QR = CommonNumbers.CDouble(TXT_TransMeth_Flow.Text)
        ' The standard curve's head, efficiency and power at QR scale the data set to dimensional
        ' values.
        Dim HR As Double = Interpolate(Points, QR, 1)
        Dim EffR As Double = Interpolate(Points, QR, 2)
        Dim PR As Double = Interpolate(Points, QR, 3)

        Dim Standard As New Series("Standard Curve"), FourQuad As New Series("Four Quadrant Data")
        For Each P As Double() In Points
            Standard.Points.Add(New SeriesPoint(P(0), P(Curve)))
        Next
        ' MinX is kept in the field, while MaxX is only needed here.
        MinX = Points.First()(0)
        Dim MaxX As Double = Points.Last()(0)
        ' Interpolate needs two or more rows. Flows 0 to 1000 give steps of 25, and a QR outside
        ' that range is dropped by the Where filter.
        If FourQuadRows.Count > 1 Then
            '...41 flows across the curve, and QR itself...
            For Each Q As Double In Enumerable.Range(0, 41).Select(Function(K) MinX + (MaxX - MinX) * K / 40).Concat({QR}).Where(Function(F) F >= MinX AndAlso F <= MaxX).OrderBy(Function(F) F)
                Dim v As Double = Q / QR
                ' v = Q / QR, and the angle is atan(v) in degrees, plus 180 for angle type A; Q =
                ' QR gives 45 for type B and 225 for type A.
                Dim Angle As Double = Math.Atan(v) * 180 / Math.PI + If(OPT_AngleType_B.Checked, 0, 180)
                ' h and Beta are the grid's WH and WB at that angle times (1 + v^2), so at v = 1
                ' both are doubled.
                Dim h As Double = Interpolate(FourQuadRows, Angle, 1) * (1 + v ^ 2)
                Dim Beta As Double = Interpolate(FourQuadRows, Angle, 2) * (1 + v ^ 2)
                ' Head is h x HR, efficiency is EffR x h x v / Beta, and power is Beta x PR; with
                ' h = Beta = v = 1 these give HR, EffR and PR.
                Dim Value As Double = {h * HR, EffR * h * v / Beta, Beta * PR}(Curve - 1)
                ' A Beta of zero or a similar case gives NaN or infinity, and such a point is left
                ' out.
                If Not (Double.IsNaN(Value) OrElse Double.IsInfinity(Value)) Then FourQuad.Points.Add(New SeriesPoint(Q, Value))
            Next
        End If

        With FormJctObj.JPump
            ' The Y title keeps its units, while the graph title takes only the text before " ("
            ' and adds QR and the flow units.
            Dim YTitle As String = {If(.PressureType = PumpUnitPressureType.Pressure, "Pressure Rise (", "Head (") & .PressureUnits & ")", "Efficiency (%)", "Power (hp)"}(Curve - 1)
            Call PlotGraph(Graph, YTitle.Substring(0, YTitle.IndexOf(" (")) & " at QR = " & FormatNumber(QR, GetNumberOfDecimals(CSng(QR))) & " " & .FlowUnits,
                           "Flow (" & .FlowUnits & ")", YTitle, TextSize, Curve - 1, Standard, FourQuad)
        End With
    End Sub

    ''' <summary>Column Col of the rows (sorted by column 0) at X, on straight lines beyond their ends.</summary>
    Private Shared Function Interpolate(ByVal Rows As List(Of Double()), ByVal X As Double, ByVal Col As Integer) As Double
        ' Upper is the first row at or above X: -1 when X lies past the last row, 0 when X is at
        ' or before the first. Callers make sure there are two or more rows.
        Dim Upper As Integer = Rows.FindIndex(Function(R) R(0) >= X)
        ' Both ends use their outermost pair: 0 becomes 1 and -1 becomes Count - 1. For example,
        ' rows at 0, 10 and 20 with X = 25 use the rows at 10 and 20.
        If Upper < 1 Then Upper = If(Upper = 0, 1, Rows.Count - 1)
        Dim A As Double() = Rows(Upper - 1), B As Double() = Rows(Upper)
        ' Two rows with the same X would divide by zero, so the first row's value is returned
        ' instead.
        If B(0) = A(0) Then Return A(Col)
        ' For example, A = (0, 1), B = (10, 3) and X = 4 give 1 + 2 x 4 / 10 = 1.8.
        Return A(Col) + (B(Col) - A(Col)) * (X - A(0)) / (B(0) - A(0))
    End Function

    Private Sub OPT_TransMeth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OPT_TransMeth_BEP.CheckedChanged, OPT_TransMeth_SSOP.CheckedChanged, OPT_TransMeth_Custom.CheckedChanged
        TXT_TransMeth_Flow.Enabled = OPT_TransMeth_Custom.Checked
        ' Enabling runs before this check, so it also follows changes made during Load. Each
        ' switch fires for the radio being unchecked as well, and only the newly checked one goes
        ' on.
        If loadFlag OrElse CType(sender, RadioButton).Checked = False Then Exit Sub
        ' Leaving the steady-state option hides the test point trackbar and its panel.
        If Not OPT_TransMeth_SSOP.Checked Then
            _4QOP = False
            TRK_4QOP.Visible = False
            PNL_SSOP.Visible = False
        End If
        Call DrawAllCompareGraphs()
    End Sub

    Private Sub TXT_TransMeth_Flow_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TXT_TransMeth_Flow.TextChanged
        ' Every keystroke redraws; text that is not a positive number leaves QR at the BEP flow.
        If loadFlag = False AndAlso OPT_TransMeth_Custom.Checked Then Call DrawAllCompareGraphs()
    End Sub

    ''' <summary>The test point trackbar moves onto the shown comparison graph.</summary>
    Private Sub TAB_Curve_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TAB_Curve.SelectedIndexChanged
        ' The tab at index 3 leaves the panel and trackbar where they were.
        If TAB_Curve.SelectedIndex = 3 Then Exit Sub
        ' Adding a control to another tab's Controls moves it from its old parent, so one panel
        ' and one trackbar serve every graph tab.
        TAB_Curve.SelectedTab.Controls.Add(PNL_SSOP)
        TAB_Curve.SelectedTab.Controls.Add(TRK_4QOP)
        PNL_SSOP.BringToFront()
        TRK_4QOP.BringToFront()
        If OPT_TransMeth_SSOP.Checked AndAlso canDrawGraph Then Call Place4QOPTrackbar(TAB_Curve.SelectedIndex)
    End Sub

#End Region

#Region "Specific speed estimation"

    Private Sub EstNsHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LBL_EstNs.Click, IMG_LeftDownChev.Click, IMG_RightDownChev.Click
        ' The label and both chevrons toggle the flyout. Opening it recalculates Ns because
        ' UpdateNs does nothing while the flyout is closed.
        If FLY_EstNs.IsPopupOpen Then
            FLY_EstNs.HideBeakForm()
        Else
            FLY_EstNs.ShowBeakForm()
            Call UpdateNs(sender, e)
        End If
    End Sub

    Private Sub FLY_EstNs_Hidden(ByVal sender As Object, ByVal e As DevExpress.Utils.FlyoutPanelEventArgs) Handles FLY_EstNs.Hidden
        ' Closing the estimate flyout also closes any message that pointed into it.
        FLY_InfoPopup.HideBeakForm()
    End Sub

    Private Sub BTN_4QFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_4QFilter.Click
        If FLY_4QData.IsPopupOpen Then FLY_4QData.HideBeakForm() Else FLY_4QData.ShowBeakForm()
    End Sub

    Private Sub OPT_Est_MC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OPT_Est_MC.CheckedChanged
        ' Only the radio that becomes checked refills the fields from the curve.
        If loadFlag = False AndAlso OPT_Est_MC.Checked Then Call ShowEstimationFromCurve()
    End Sub

    ''' <summary>The estimation fields from the pump: its best efficiency point, in its units.</summary>
    Private Sub ShowEstimationFromCurve()
        With FormJctObj.JPump
            Dim BEPFlow As Double = If(canDrawGraph, .BEP()(0), 0)
            ' Without a curve, flow and head are 0, and ShowEstimation shows them as empty boxes.
            ' Head is per stage: 300 with 3 stages gives 100, and Max(1, ...) keeps a stage count
            ' of 0 from dividing by zero.
            Dim Head As Double = If(canDrawGraph, .BEP()(1) / Math.Max(1, .NumStages), 0)
            Call ShowEstimation(.FlowType, BEPFlow, .FlowUnits, .PressureType, Head, .PressureUnits, .NumStages, .RatedSpeed)
        End With
    End Sub

    Private Sub ShowEstimation(ByVal FlowType As PumpUnitFlowType, ByVal Flow As Double, ByVal FlowUnits As String, ByVal PressType As PumpUnitPressureType,
                               ByVal Head As Double, ByVal HeadUnits As String, ByVal Stages As Integer, ByVal Speed As Double)
        Dim Loading As Boolean = loadFlag
        ' loadFlag is saved and set so that filling the boxes does not run UpdateNs for each box;
        ' the old value is put back, and UpdateNs then runs once.
        loadFlag = True
        If FlowType = PumpUnitFlowType.MassFlowRate Then OPT_Est_FlowMass.Checked = True Else OPT_Est_FlowVol.Checked = True
        If PressType = PumpUnitPressureType.Pressure Then OPT_Est_HeadPress.Checked = True Else OPT_Est_HeadHGL.Checked = True
        Call CommonControls.Change_ComboBox_ListIndex(CMB_Est_FlowUnits, FlowUnits, False, False, False)
        Call CommonControls.Change_ComboBox_ListIndex(CMB_Est_HeadUnits, HeadUnits, False, False, False)
        ' The stage list is set by value, and a count below 1 shows as 1.
        CMB_Est_NumStages.SelectedItem = Math.Max(1, Stages)
        ' A value of zero or below shows as an empty box, which UpdateNs reports as missing.
        TXT_Est_Flow.Text = If(Flow > 0, FormatNumber(Flow, GetNumberOfDecimals(CSng(Flow)), , , TriState.False), "")
        TXT_Est_Head.Text = If(Head > 0, FormatNumber(Head, GetNumberOfDecimals(CSng(Head)), , , TriState.False), "")
        TXT_Est_Speed.Text = If(Speed > 0, CStr(Speed), "")
        loadFlag = Loading
        Call UpdateNs(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Ns = speed (rpm) x sqrt(flow in gal/min) / (head per stage in ft)^0.75, and the data set it
    ''' suggests. A missing or bad value clears them and points at its box.
    ''' </summary>
    Private Sub UpdateNs(ByVal sender As Object, ByVal e As EventArgs) Handles TXT_Est_Flow.TextChanged, TXT_Est_Head.TextChanged, TXT_Est_Speed.TextChanged, CMB_Est_FlowUnits.SelectedIndexChanged, CMB_Est_HeadUnits.SelectedIndexChanged
        ' Nothing is computed while loading or while the flyout is closed; EstNsHeader_Click calls
        ' this again when the flyout opens.
        If loadFlag OrElse Not FLY_EstNs.IsPopupOpen Then Exit Sub
        For Each Box As TextBox In {TXT_Est_Flow, TXT_Est_Head, TXT_Est_Speed}
            ' The boxes are checked in order, and only the first bad one is reported.
            If Not IsNumeric(Box.Text) Then
                LBL_Ns.Text = ""
                LBL_Ns_SuggestedSet.Text = ""
                Call ShowPopupMessage(If(Box.Text = "", "A value is missing.", "This must be a number."), Box, DevExpress.Utils.Win.PopupToolWindowAnchor.Right)
                Exit Sub
            End If
        Next
        FLY_InfoPopup.HideBeakForm()

        '...the listed units decide: while a choice refills its list, the other choice's list is shown...
        Dim Flow As Double = CommonNumbers.CDouble(TXT_Est_Flow.Text)
        ' Mass flow is divided by its unit factor and by rho before the 448.831 factor, while
        ' volumetric flow needs only its unit factor.
        If MassFlowRateUnits.ContainsKey(CMB_Est_FlowUnits.Text) Then
            Flow = Flow / MassFlowRateUnits(CMB_Est_FlowUnits.Text) / rho * 448.831
        Else
            Flow = Flow / VolumetricFlowRateUnits(CMB_Est_FlowUnits.Text)
        End If
        Dim Head As Double = CommonNumbers.CDouble(TXT_Est_Head.Text)
        If PressureDifferentialUnits.ContainsKey(CMB_Est_HeadUnits.Text) Then
            ' Pressure units go through psid and HtoPressure of the upstream pipe, the same way as
            ' in HeadInFeet.
            Head = Head / Convert_From_psid(CMB_Est_HeadUnits.Text) / HtoPressure(FormJctObj.GetUpstreamPipeIndex)
        Else
            Head = Head / Convert_From_ft(CMB_Est_HeadUnits.Text)
        End If
        ' For example, 1750 rpm, 2500 gal/min and 100 ft give 1750 x 50 / 31.62, about 2767.
        NsCalculated = CommonNumbers.CDouble(TXT_Est_Speed.Text) * Math.Sqrt(Flow) / Head ^ 0.75
        LBL_Ns.Text = "Specific speed (US units): " & FormatNumber(NsCalculated, 0)
        ' The suggested set's number is turned into its text for the label.
        LBL_Ns_SuggestedSet.Text = GetPumpFourQuadText(FormJctObj.JPump.GetSuggested4QDataSetIndex(NsCalculated, True), False)
    End Sub

    ''' <summary>
    ''' True when each estimation box that holds text holds a number, as TransferEstimationDataToFormObj
    ''' needs; else the flyout points at the first box that does not.
    ''' </summary>
    Private Function EstimationNumbersOK() As Boolean
        ' Unlike in UpdateNs, empty boxes pass here, and the two diameter boxes are checked too.
        For Each Box As TextBox In {TXT_Est_Flow, TXT_Est_Head, TXT_Est_Speed, TXT_Est_DiamMax, TXT_Est_DiamAct}
            If Box.Text <> "" AndAlso Not IsNumeric(Box.Text) Then
                If Not FLY_EstNs.IsPopupOpen Then FLY_EstNs.ShowBeakForm()
                Call ShowPopupMessage("This must be a number.", Box, DevExpress.Utils.Win.PopupToolWindowAnchor.Right)
                Return False
            End If
        Next
        Return True
    End Function

#End Region

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_OK.Click
        ' Nothing is stored while any estimation box holds text that is not a number.
        If Not EstimationNumbersOK() Then Exit Sub
        Call Transfer4QInfoToFormObj(FormJctObj)
        Call TransferEstimationDataToFormObj(FormJctObj)
        With FormJctObj.JPump
            .FourQuadDataSet = CMB_FourQuadDataSource.AFTListSelectedValue
            .FourQuadAngleTypeB = OPT_AngleType_B.Checked
            ' User rows are stored only when User Specified is chosen; choosing a built-in set
            ' keeps the pump's saved user rows. FourQuadRows is the list built from the grid at
            ' the last redraw.
            If .FourQuadDataSet = 0 Then .FourQuadUserData = FourQuadRows
        End With
        ' The edited clone replaces the junction at its index in JctObj, and the dialog then
        ' closes with OK.
        JctObj(FormJctObj.JctIndex) = FormJctObj
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
