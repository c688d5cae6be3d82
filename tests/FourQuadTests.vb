Public Class FourQuadTests

    ''' <summary>Starts the program, double-clicks the showcase pump and hands its form to Handle.</summary>
    Private Shared Sub WithPumpForm(ByVal Handle As Action(Of FourQuadDataEntry_Form), Optional ByVal Restart As Boolean = True)
        ' Restart False keeps the model as it stands, whether an earlier OK changed it or
        ' OpenModel loaded it.
        If Restart Then StartProgram()
        Dim Workspace As DiagramWorkspace = CodeBase.My.MyProject.Forms.FORMWorkspace.DiagramWS
        Workspace.SelectedIndex = 1
        WhileDialog(Sub() Raise(Workspace, "OnDoubleClick"), Sub(F) Handle(CType(F, FourQuadDataEntry_Form)))
    End Sub

    ''' <summary>The value of a graph's series at X.</summary>
    Private Shared Function At(ByVal Graph As QuickGraph, ByVal Name As String, ByVal X As Double) As Double
        ' Points are matched within 1E-6, not by equality, so arguments computed in floating point
        ' still match. First throws if the series or point is missing, which fails the test.
        Return Graph.Series.First(Function(S) S.Name = Name).Points.First(Function(P) Math.Abs(P.Argument - X) < 0.000001).Value
    End Function

    ''' <summary>
    ''' The showcase pump as read from the model: rated speed 1780, seven curve points,
    ''' four-quadrant set 1 and volume flow.
    ''' </summary>
    <Fact>
    Public Sub ShowcasePumpIsRead()
        StartProgram()
        With JctObj(2).JPump
            Assert.Equal(1780, .RatedSpeed)
            Assert.Equal(7, .Curve.Count)
            Assert.Equal({1000, 150, 80, 47.35}, .BEP())
            Assert.Equal(1, .FourQuadDataSet)
            Assert.Equal(PumpUnitFlowType.VolumeFlowRate, .FlowType)
        End With
    End Sub

    ''' <summary>
    ''' Set 1 shows its "(Preferred)" label, and the grid has 50 rows with angle 225 in row 31. The
    ''' second graph series holds 49 points. Turning off the acceptable filter drops the axial set,
    ''' leaving three sources.
    ''' </summary>
    <Fact>
    Public Sub FormOpensWithThePumpsData()
        WithPumpForm(Sub(F)
                         Assert.Equal(4, F.CMB_FourQuadDataSource.Items.Count)
                         Assert.Equal("Ns 1500 - Sample Radial Flow (Preferred)", F.CMB_FourQuadDataSource.Text)
                         Assert.Equal(50, F.GRD_FourQuad.Rows)
                         Assert.Equal("225", F.GRD_FourQuad.TextMatrix(31, 0))
                         Assert.Equal(0.5, At(F.GRA_4Q, "WH", 225))
                         Assert.Equal(49, F.GRA_4Q.Series(1).Points.Count)
                         F.CHK_Filter_Acceptable.Checked = False
                         Assert.Equal(3, F.CMB_FourQuadDataSource.Items.Count)
                         Assert.DoesNotContain("Axial", String.Join("|", F.CMB_FourQuadDataSource.Items.Cast(Of Object)))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Picking set 2 and then Cancel keeps set 1. Picking the user set, index 0, makes the grid
    ''' editable. OK then stores set 0, angle type B, and the 232.5 row as the second user entry. On
    ''' reopening, row 2 holds 232.5 and row 3 is empty. Filling row 3 with 240 makes three stored
    ''' entries.
    ''' </summary>
    <Fact>
    Public Sub OkStoresTheSetAndCancelDoesNot()
        WithPumpForm(Sub(F)
                         F.CMB_FourQuadDataSource.AFTListSetSelectedItem(2, True)
                         F.BTN_Cancel.PerformClick()
                     End Sub)
        Assert.Equal(1, JctObj(2).JPump.FourQuadDataSet)
        WithPumpForm(Sub(F)
                         F.CMB_FourQuadDataSource.AFTListSetSelectedItem(0, True)
                         Assert.False(F.GRD_FourQuad.ReadOnly)
                         F.GRD_FourQuad.TextMatrix(31, 1) = "0.5"
                         F.GRD_FourQuad.TextMatrix(31, 2) = "0.5"
                         F.GRD_FourQuad.TextMatrix(32, 1) = "0.4"
                         F.GRD_FourQuad.TextMatrix(32, 2) = "0.45"
                         ' The typed values are followed by the end-edit event that a user's edit
                         ' raises, here for column 1 of row 31.
                         Raise(F.GRD_FourQuad, "OnCellEndEdit", New DataGridViewCellEventArgs(1, 31))
                         F.OPT_AngleType_B.Checked = True
                         F.BTN_OK.PerformClick()
                     End Sub)
        With JctObj(2).JPump
            Assert.Equal(0, .FourQuadDataSet)
            Assert.True(.FourQuadAngleTypeB)
            Assert.Equal({232.5, 0.4, 0.45}, .FourQuadUserData(1))
        End With
        WithPumpForm(Sub(F)
                         Assert.Equal(50, F.GRD_FourQuad.Rows)
                         Assert.Equal("232.5", F.GRD_FourQuad.TextMatrix(2, 0))
                         Assert.Equal("", F.GRD_FourQuad.TextMatrix(3, 0))
                         F.GRD_FourQuad.TextMatrix(3, 0) = "240"
                         F.GRD_FourQuad.TextMatrix(3, 1) = "0.3"
                         F.GRD_FourQuad.TextMatrix(3, 2) = "0.4"
                         Raise(F.GRD_FourQuad, "OnCellEndEdit", New DataGridViewCellEventArgs(2, 3))
                         F.BTN_OK.PerformClick()
                     End Sub, False)
        Assert.Equal(3, JctObj(2).JPump.FourQuadUserData.Count)
    End Sub

    ''' <summary>
    ''' A value of 6000 gives set index 2, the set named Ns 3500 in the estimation test.
    ''' </summary>
    <Fact>
    Public Sub SuggestsTheNearestSet()
        Dim Pump As New PumpData
        Assert.Equal(2, Pump.GetSuggested4QDataSetIndex(6000, True))
    End Sub

    ''' <summary>
    ''' With the BEP transform, the curves meet the pump's best point at flow 1000: head 150,
    ''' efficiency 80, power 47.35. Angle type B moves the head off 150. The tested-point method
    ''' shows a trackbar: 500 gives head 175, and 99999 is refused. The custom method hides the
    ''' trackbar, and OK stores an unparsable flow as -1.
    ''' </summary>
    <Fact>
    Public Sub CompareCurvesMeetTheStandardCurveAtTheReferencePoint()
        WithPumpForm(Sub(F)
                         F.OPT_TransMeth_BEP.Checked = True
                         Assert.Equal(150, At(F.GRA_Head, "Four Quadrant Data", 1000), 6)
                         Assert.Equal(80, At(F.GRA_Efficiency, "Four Quadrant Data", 1000), 6)
                         Assert.Equal(47.35, At(F.GRA_Power, "Four Quadrant Data", 1000), 6)
                         F.OPT_AngleType_B.Checked = True
                         ' The last argument is the number of decimal places to round to, so the
                         ' head must differ from 150 even at one place.
                         Assert.NotEqual(150, At(F.GRA_Head, "Four Quadrant Data", 1000), 1)

                         F.OPT_AngleType_A.Checked = True
                         F.OPT_TransMeth_SSOP.Checked = True
                         Assert.True(F.TRK_4QOP.Visible)
                         ' The trackbar starts at 700 for the showcase. In the HighFlow model,
                         ' whose lowest curve flow is 800, it starts at 800.
                         Assert.Equal(700, F.TRK_4QOP.Value)
                         F.TXT_4QOPTestVal.Text = "500"
                         Raise(F.TXT_4QOPTestVal, "OnLostFocus")
                         Assert.Equal(175, At(F.GRA_Head, "Four Quadrant Data", 500), 6)
                         F.TXT_4QOPTestVal.Text = "99999"
                         Raise(F.TXT_4QOPTestVal, "OnLostFocus")
                         Assert.Equal("500", F.TXT_4QOPTestVal.Text)
                         ' The refused entry leaves both the text and the stored test point at the
                         ' last accepted 500.
                         Assert.Equal(500, F._4QOPTestPoint)

                         F.OPT_TransMeth_Custom.Checked = True
                         Assert.False(F.TRK_4QOP.Visible)
                         F.TXT_TransMeth_Flow.Text = "1250"
                         Assert.Equal(53.99, At(F.GRA_Power, "Four Quadrant Data", 1250), 6)
                         F.TXT_TransMeth_Flow.Text = "abc"
                         F.BTN_OK.PerformClick()
                     End Sub)
        Assert.Equal(-1, JctObj(2).JPump.FourQuadEntry_TransformFlow)
        Assert.Equal(FourQuadTransType.atUserDefinedOP, JctObj(2).JPump.FourQuadEntry_TransformType)
        Assert.Equal(500, JctObj(2).JPump.FourQuadEntry_TransformTestedOP)
    End Sub

    ''' <summary>
    ''' Clicking the label opens the estimation popup with flow 1000 filled in. The shown value
    ''' follows N·√Q/H^0.75: 1780·√1000/150^0.75 ≈ 56289/42.86 ≈ 1313. At speed 5000 it is about
    ''' 3689, and the suggestion becomes the Ns 3500 set. Select closes the popup, picks set 2 and
    ''' gives FormJctObj's pump speed 5000. JctObj(2) still reads 0 after the form closes without
    ''' OK.
    ''' </summary>
    <Fact>
    Public Sub SpecificSpeedEstimation()
        WithPumpForm(Sub(F)
                         Raise(F.LBL_EstNs, "OnClick")
                         Assert.True(F.FLY_EstNs.IsPopupOpen)
                         Assert.Equal("1000", F.TXT_Est_Flow.Text)
                         Assert.Equal("Specific speed (US units): 1,313", F.LBL_Ns.Text)
                         Assert.Equal("Ns 1500 - Sample Radial Flow", F.LBL_Ns_SuggestedSet.Text)
                         F.TXT_Est_Speed.Text = "5000"
                         Assert.Equal("Ns 3500 - Sample Mixed Flow", F.LBL_Ns_SuggestedSet.Text)
                         F.BTN_Est_Select.PerformClick()
                         Assert.False(F.FLY_EstNs.IsPopupOpen)
                         Assert.Equal(2, F.CMB_FourQuadDataSource.AFTListSelectedValue)
                         Assert.Equal(5000, F.FormJctObj.JPump.InertiaEstimate_RatedSpeed)

                         ' With three stages the head per stage is 150/3 = 50. Opening and closing
                         ' the drop-down is what makes the form recompute it.
                         F.CMB_Est_NumStages.SelectedItem = 3
                         F.CMB_Est_NumStages.DroppedDown = True
                         F.CMB_Est_NumStages.DroppedDown = False
                         Assert.Equal("50", F.TXT_Est_Head.Text)

                         ' An empty speed clears the suggestion, disables Select and points the
                         ' info popup at the speed box.
                         F.TXT_Est_Speed.Text = ""
                         Raise(F.LBL_EstNs, "OnClick")
                         Assert.Equal("", F.LBL_Ns_SuggestedSet.Text)
                         Assert.False(F.BTN_Est_Select.Enabled)
                         Assert.Same(F.TXT_Est_Speed, F.FLY_InfoPopup.OwnerControl)
                         Assert.True(F.FLY_InfoPopup.IsPopupOpen)
                     End Sub)
        Assert.Equal(0, JctObj(2).JPump.InertiaEstimate_RatedSpeed)
    End Sub

    ''' <summary>
    ''' Mass flow switches the units to lbm/sec and the specific speed to 3,525. Pressure head
    ''' switches to psid and 1,880. "1780abc" keeps OK from closing the form and flags the speed
    ''' box. "12in" makes Select refuse too, leaving the popup open and flagging the diameter box.
    ''' Nothing reaches the stored pump.
    ''' </summary>
    <Fact>
    Public Sub EstimationUnitsAndNonNumbers()
        WithPumpForm(Sub(F)
                         Raise(F.LBL_EstNs, "OnClick")
                         F.OPT_Est_FlowMass.Checked = True
                         Assert.Equal("lbm/sec", F.CMB_Est_FlowUnits.Text)
                         Assert.Equal("Specific speed (US units): 3,525", F.LBL_Ns.Text)
                         F.OPT_Est_HeadPress.Checked = True
                         Assert.Equal("psid", F.CMB_Est_HeadUnits.Text)
                         Assert.Equal("Specific speed (US units): 1,880", F.LBL_Ns.Text)
                         F.TXT_Est_Speed.Text = "1780abc"
                         F.BTN_OK.PerformClick()
                         Assert.Equal(DialogResult.None, F.DialogResult)
                         Assert.Same(F.TXT_Est_Speed, F.FLY_InfoPopup.OwnerControl)
                         F.TXT_Est_Speed.Text = "1780"
                         F.TXT_Est_DiamMax.Text = "12in"
                         F.TXT_Est_DiamAct.Text = "11"
                         F.BTN_Est_Select.PerformClick()
                         Assert.True(F.FLY_EstNs.IsPopupOpen)
                         Assert.Same(F.TXT_Est_DiamMax, F.FLY_InfoPopup.OwnerControl)
                         F.BTN_OK.PerformClick()
                         Assert.Equal(DialogResult.None, F.DialogResult)
                     End Sub)
        Assert.Equal(0, JctObj(2).JPump.InertiaEstimate_RatedFlow)
    End Sub

    ''' <summary>
    ''' With the preferred filter off, Select ends on the user set, index 0, and the grid keeps its
    ''' 50 rows.
    ''' </summary>
    <Fact>
    Public Sub SelectOfASetTheFilterHides()
        WithPumpForm(Sub(F)
                         F.CHK_Filter_Preferred.Checked = False
                         Raise(F.LBL_EstNs, "OnClick")
                         F.BTN_Est_Select.PerformClick()
                         Assert.Equal(0, F.CMB_FourQuadDataSource.AFTListSelectedValue)
                         Assert.Equal(50, F.GRD_FourQuad.Rows)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A test point of 50 lies below the trackbar, so it is refused and the text returns to 700.
    ''' </summary>
    <Fact>
    Public Sub TestPointBelowTheTrackbarIsRefused()
        WithPumpForm(Sub(F)
                         F.OPT_TransMeth_SSOP.Checked = True
                         F.TXT_4QOPTestVal.Text = "50"
                         Raise(F.TXT_4QOPTestVal, "OnLostFocus")
                         Assert.Equal(700, F.TRK_4QOP.Value)
                         Assert.Equal("700", F.TXT_4QOPTestVal.Text)
                     End Sub)
        ' The pump line gives speed 1780 and three points as flow, head, efficiency and power. Its
        ' lowest flow, 800, becomes the trackbar start.
        OpenModel(ModelFile("HighFlow.imp", "Fluid=1,Water (liquid),62.3", "Junction=1,2,A", "Junction=2,8,Pump", "Junction=3,2,B", "Pipe=1,1,2,4000,feet/sec,0",
                            "Pipe=2,2,3,4000,feet/sec,0", "Pump=2,1780,1,gal/min,feet,1,800 170 60 40,1000 150 80 47.35,1400 115 68 59.79"))
        WithPumpForm(Sub(F)
                         F.OPT_TransMeth_SSOP.Checked = True
                         Assert.Equal(800, F.TRK_4QOP.Value)
                         Assert.Equal("800", F.TXT_4QOPTestVal.Text)
                     End Sub, False)
    End Sub

    ''' <summary>
    ''' Each invalid pair of scale entries raises a message box, caught by the nested WhileDialog. 0
    ''' and 299.6 are accepted and close the popup. AUTO sets the maximum back to 183, the head at
    ''' the first standard-curve point, which is where the copied set also begins.
    ''' </summary>
    <Fact>
    Public Sub GraphScaleAndCopy()
        WithPumpForm(Sub(F)
                         F.BTN_AdjustGraph.PerformClick()
                         Assert.True(F.FLY_GraphScale.IsPopupOpen)
                         For Each Entry As String() In {({"", "1", "Minimum Y-value is missing."}), ({"1", "", "Maximum Y-value is missing."}),
                                                        ({"a", "1", "Y-Scale must be a number."}), ({"5", "1", "Maximum must be greater than minimum."})}
                             F.TXT_scaleMin.Text = Entry(0)
                             F.TXT_scaleMax.Text = Entry(1)
                             Assert.Contains(Entry(2), WhileDialog(Sub() F.BTN_ScaleOK.PerformClick()))
                         Next
                         F.TXT_scaleMin.Text = "0"
                         F.TXT_scaleMax.Text = "299.6"
                         F.BTN_ScaleOK.PerformClick()
                         Assert.False(F.FLY_GraphScale.IsPopupOpen)
                         Assert.Equal(299.6, F.GRA_Head.AxisY.WholeRange.MaxValue, 4)
                         F.BTN_AdjustGraph.PerformClick()
                         F.BTN_ScaleAUTO.PerformClick()
                         Assert.Equal(183, F.GRA_Head.AxisY.WholeRange.MaxValue, 6)

                         ' Seeding the clipboard with text means ContainsImage proves that the
                         ' image copy replaced it.
                         Clipboard.SetText("none")
                         F.BTN_CopyImage.PerformClick()
                         Assert.True(Clipboard.ContainsImage)
                         F.BTN_CopySet.PerformClick()
                         ' Carriage returns are dropped so the checks can use line feeds alone.
                         Dim Copied As String = Clipboard.GetText.Replace(vbCr, "")
                         Assert.StartsWith("Standard Curve" & vbLf & "Flow (gal/min)" & vbTab & "Head (feet)" & vbLf & "100" & vbTab & "183", Copied)
                         Assert.Contains("Four Quadrant Data" & vbLf, Copied)
                     End Sub)
    End Sub

End Class
