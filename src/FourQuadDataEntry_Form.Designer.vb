<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FourQuadDataEntry_Form
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PNL_Top = New System.Windows.Forms.Panel
        Me.LBL_4QSource = New System.Windows.Forms.Label
        Me.CMB_FourQuadDataSource = New CommonGUI.AFTComboBox
        Me.BTN_Help_4QSource = New System.Windows.Forms.Button
        Me.BTN_4QFilter = New System.Windows.Forms.Button
        Me.IMG_LeftDownChev = New System.Windows.Forms.PictureBox
        Me.LBL_EstNs = New System.Windows.Forms.Label
        Me.IMG_RightDownChev = New System.Windows.Forms.PictureBox
        Me.PNL_4QData = New CommonGUI.AFTPanelXpand
        Me.GRD_FourQuad = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
        Me.FRM_AngleType = New System.Windows.Forms.GroupBox
        Me.OPT_AngleType_A = New System.Windows.Forms.RadioButton
        Me.OPT_AngleType_B = New System.Windows.Forms.RadioButton
        Me.FRM_TransMeth = New System.Windows.Forms.GroupBox
        Me.OPT_TransMeth_BEP = New System.Windows.Forms.RadioButton
        Me.OPT_TransMeth_SSOP = New System.Windows.Forms.RadioButton
        Me.OPT_TransMeth_Custom = New System.Windows.Forms.RadioButton
        Me.TXT_TransMeth_Flow = New System.Windows.Forms.TextBox
        Me.LBL_TransMeth_FlowUnits = New System.Windows.Forms.Label
        Me.BTN_Help_TransMeth = New System.Windows.Forms.Button
        Me.PNL_Buttons = New System.Windows.Forms.Panel
        Me.BTN_AdjustGraph = New System.Windows.Forms.Button
        Me.BTN_CopyImage = New System.Windows.Forms.Button
        Me.BTN_CopySet = New System.Windows.Forms.Button
        Me.BTN_Help = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.TAB_Curve = New System.Windows.Forms.TabControl
        Me.TAB_Head = New System.Windows.Forms.TabPage("Head")
        Me.TAB_Efficiency = New System.Windows.Forms.TabPage("Efficiency")
        Me.TAB_Power = New System.Windows.Forms.TabPage("Power")
        Me.TAB_4Q = New System.Windows.Forms.TabPage("Four Quadrant")
        Me.GRA_Head = New QuickGraph
        Me.GRA_Efficiency = New QuickGraph
        Me.GRA_Power = New QuickGraph
        Me.GRA_4Q = New QuickGraph
        Me.TRK_4QOP = New RENVEVIATrackBar
        Me.PNL_SSOP = New System.Windows.Forms.Panel
        Me.TXT_4QOPTestVal = New System.Windows.Forms.TextBox
        Me.FLY_4QData = New DevExpress.Utils.FlyoutPanel
        Me.LBL_4QFilter = New System.Windows.Forms.Label
        Me.CHK_Filter_Preferred = New System.Windows.Forms.CheckBox
        Me.CHK_Filter_Acceptable = New System.Windows.Forms.CheckBox
        Me.FLY_EstNs = New DevExpress.Utils.FlyoutPanel
        Me.OPT_Est_MC = New System.Windows.Forms.RadioButton
        Me.OPT_Est_Custom = New System.Windows.Forms.RadioButton
        Me.FRM_Est_Flow = New System.Windows.Forms.GroupBox
        Me.OPT_Est_FlowVol = New System.Windows.Forms.RadioButton
        Me.OPT_Est_FlowMass = New System.Windows.Forms.RadioButton
        Me.TXT_Est_Flow = New System.Windows.Forms.TextBox
        Me.CMB_Est_FlowUnits = New CommonGUI.AFTUnitComboBox
        Me.FRM_Est_Head = New System.Windows.Forms.GroupBox
        Me.OPT_Est_HeadHGL = New System.Windows.Forms.RadioButton
        Me.OPT_Est_HeadPress = New System.Windows.Forms.RadioButton
        Me.TXT_Est_Head = New System.Windows.Forms.TextBox
        Me.CMB_Est_HeadUnits = New CommonGUI.AFTUnitComboBox
        Me.LBL_Est_Speed = New System.Windows.Forms.Label
        Me.TXT_Est_Speed = New System.Windows.Forms.TextBox
        Me.LBL_Est_Stages = New System.Windows.Forms.Label
        Me.CMB_Est_NumStages = New System.Windows.Forms.ComboBox
        Me.FRM_Est_Impeller = New System.Windows.Forms.GroupBox
        Me.OPT_RatioOf1 = New System.Windows.Forms.RadioButton
        Me.OPT_ImpellerTrimmed = New System.Windows.Forms.RadioButton
        Me.PNL_ImpellerRatio = New System.Windows.Forms.Panel
        Me.LBL_Est_DiamMax = New System.Windows.Forms.Label
        Me.TXT_Est_DiamMax = New System.Windows.Forms.TextBox
        Me.LBL_Est_DiamAct = New System.Windows.Forms.Label
        Me.TXT_Est_DiamAct = New System.Windows.Forms.TextBox
        Me.CMB_Est_ImpellerDiamUnits = New CommonGUI.AFTUnitComboBox
        Me.LBL_Ns = New System.Windows.Forms.Label
        Me.LBL_Ns_SuggestedSet = New System.Windows.Forms.Label
        Me.BTN_Est_Select = New System.Windows.Forms.Button
        Me.BTN_Help_EstNs = New System.Windows.Forms.Button
        Me.FLY_GraphScale = New DevExpress.Utils.FlyoutPanel
        Me.LBL_scaleMin = New System.Windows.Forms.Label
        Me.TXT_scaleMin = New System.Windows.Forms.TextBox
        Me.LBL_scaleMax = New System.Windows.Forms.Label
        Me.TXT_scaleMax = New System.Windows.Forms.TextBox
        Me.BTN_ScaleOK = New System.Windows.Forms.Button
        Me.BTN_ScaleAUTO = New System.Windows.Forms.Button
        Me.BTN_ScaleCANCEL = New System.Windows.Forms.Button
        Me.FLY_InfoPopup = New DevExpress.Utils.FlyoutPanel
        Me.LBL_InfoPopup = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PNL_Top: the data set list, its filters and the specific speed estimation header
        '
        Me.PNL_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Top.Height = 38
        Me.LBL_4QSource.SetBounds(8, 11, 150, 18)
        Me.LBL_4QSource.Text = "Four Quadrant Data Set:"
        Me.CMB_FourQuadDataSource.SetBounds(160, 8, 340, 21)
        Me.BTN_Help_4QSource.SetBounds(504, 7, 26, 24)
        Me.BTN_Help_4QSource.Text = "?"
        Me.BTN_4QFilter.SetBounds(536, 7, 70, 24)
        Me.BTN_4QFilter.Text = "Filter..."
        Me.IMG_LeftDownChev.SetBounds(650, 11, 16, 16)
        Me.IMG_LeftDownChev.Image = My.Resources.Resources.chevrondown
        Me.LBL_EstNs.SetBounds(670, 11, 180, 18)
        Me.LBL_EstNs.Text = "Estimate Specific Speed"
        Me.LBL_EstNs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LBL_EstNs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_RightDownChev.SetBounds(854, 11, 16, 16)
        Me.IMG_RightDownChev.Image = My.Resources.Resources.chevrondown
        Me.PNL_Top.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_4QSource, Me.CMB_FourQuadDataSource, Me.BTN_Help_4QSource, Me.BTN_4QFilter, Me.IMG_LeftDownChev, Me.LBL_EstNs, Me.IMG_RightDownChev})
        '
        'PNL_4QData: the data grid and the angle type
        '
        Me.PNL_4QData.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_4QData.Caption = "Four Quadrant Data"
        Me.PNL_4QData.CollapsedImage = My.Resources.Resources.chevrondown
        Me.PNL_4QData.ExpandedImage = My.Resources.Resources.chevronup
        Me.PNL_4QData.HeaderHeight = 25
        Me.PNL_4QData.ExpandedHeight = 220
        Me.PNL_4QData.IsExpanded = True
        Me.GRD_FourQuad.SetBounds(8, 30, 330, 184)
        Me.GRD_FourQuad.Cols = 3
        Me.GRD_FourQuad.Rows = 1
        Me.GRD_FourQuad.TextMatrix(0, 0) = "Angle (deg)"
        Me.GRD_FourQuad.TextMatrix(0, 1) = "WH"
        Me.GRD_FourQuad.TextMatrix(0, 2) = "WB"
        Me.FRM_AngleType.SetBounds(350, 30, 300, 76)
        Me.FRM_AngleType.Text = "Angle Type"
        Me.OPT_AngleType_A.SetBounds(10, 20, 280, 22)
        Me.OPT_AngleType_A.Text = "A: pump zone from 180 to 225 degrees"
        Me.OPT_AngleType_B.SetBounds(10, 46, 280, 22)
        Me.OPT_AngleType_B.Text = "B: pump zone from 0 to 45 degrees"
        Me.FRM_AngleType.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_AngleType_A, Me.OPT_AngleType_B})
        Me.PNL_4QData.Controls.AddRange(New System.Windows.Forms.Control() {Me.GRD_FourQuad, Me.FRM_AngleType})
        '
        'FRM_TransMeth: the dimensional reference point
        '
        Me.FRM_TransMeth.Dock = System.Windows.Forms.DockStyle.Top
        Me.FRM_TransMeth.Height = 72
        Me.FRM_TransMeth.Text = "Dimensional Reference Point"
        Me.OPT_TransMeth_BEP.SetBounds(10, 18, 240, 22)
        Me.OPT_TransMeth_BEP.Text = "Best Efficiency Point (BEP)"
        Me.OPT_TransMeth_SSOP.SetBounds(10, 43, 240, 22)
        Me.OPT_TransMeth_SSOP.Text = "Steady-State Operating Point"
        Me.OPT_TransMeth_Custom.SetBounds(270, 18, 150, 22)
        Me.OPT_TransMeth_Custom.Text = "User Specified Flow"
        Me.TXT_TransMeth_Flow.SetBounds(424, 18, 80, 20)
        Me.LBL_TransMeth_FlowUnits.SetBounds(510, 21, 80, 18)
        Me.BTN_Help_TransMeth.SetBounds(600, 17, 26, 24)
        Me.BTN_Help_TransMeth.Text = "?"
        Me.FRM_TransMeth.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_TransMeth_BEP, Me.OPT_TransMeth_SSOP, Me.OPT_TransMeth_Custom, Me.TXT_TransMeth_Flow, Me.LBL_TransMeth_FlowUnits, Me.BTN_Help_TransMeth})
        '
        'PNL_Buttons
        '
        Me.PNL_Buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Buttons.Height = 40
        Me.BTN_AdjustGraph.SetBounds(8, 8, 100, 26)
        Me.BTN_AdjustGraph.Text = "Graph Scale..."
        Me.BTN_CopyImage.SetBounds(114, 8, 100, 26)
        Me.BTN_CopyImage.Text = "Copy Image"
        Me.BTN_CopySet.SetBounds(220, 8, 100, 26)
        Me.BTN_CopySet.Text = "Copy Data"
        Me.BTN_Help.SetBounds(624, 8, 80, 26)
        Me.BTN_Help.Text = "Help"
        Me.BTN_OK.SetBounds(712, 8, 80, 26)
        Me.BTN_OK.Text = "OK"
        Me.BTN_Cancel.SetBounds(800, 8, 80, 26)
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PNL_Buttons.Controls.AddRange(New System.Windows.Forms.Control() {Me.BTN_AdjustGraph, Me.BTN_CopyImage, Me.BTN_CopySet, Me.BTN_Help, Me.BTN_OK, Me.BTN_Cancel})
        '
        'TAB_Curve: the comparison graphs and the 4Q graph; the test point trackbar sits on the shown graph
        '
        Me.TAB_Curve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRA_Head.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRA_Efficiency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRA_Power.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRA_4Q.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TRK_4QOP.AutoSize = False
        Me.TRK_4QOP.SetBounds(87, 277, 400, 24)
        Me.TRK_4QOP.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TRK_4QOP.Maximum = 1000000
        Me.TRK_4QOP.Visible = False
        Me.PNL_SSOP.SetBounds(32, 262, 52, 22)
        Me.PNL_SSOP.Visible = False
        Me.TXT_4QOPTestVal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_SSOP.Controls.Add(Me.TXT_4QOPTestVal)
        Me.TAB_Head.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.TAB_Efficiency.Padding = Me.TAB_Head.Padding
        Me.TAB_Power.Padding = Me.TAB_Head.Padding
        Me.TAB_Head.Controls.AddRange(New System.Windows.Forms.Control() {Me.TRK_4QOP, Me.PNL_SSOP, Me.GRA_Head})
        Me.TAB_Efficiency.Controls.Add(Me.GRA_Efficiency)
        Me.TAB_Power.Controls.Add(Me.GRA_Power)
        Me.TAB_4Q.Controls.Add(Me.GRA_4Q)
        Me.TAB_Curve.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.TAB_Head, Me.TAB_Efficiency, Me.TAB_Power, Me.TAB_4Q})
        '
        'FLY_4QData: the quality filters of the data set list
        '
        Me.FLY_4QData.SetBounds(0, 0, 200, 84)
        Me.FLY_4QData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLY_4QData.OwnerControl = Me.BTN_4QFilter
        Me.FLY_4QData.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.LBL_4QFilter.SetBounds(8, 6, 180, 18)
        Me.LBL_4QFilter.Text = "List the data sets of quality:"
        Me.CHK_Filter_Preferred.SetBounds(16, 28, 160, 22)
        Me.CHK_Filter_Preferred.Text = "Preferred"
        Me.CHK_Filter_Preferred.Checked = True
        Me.CHK_Filter_Acceptable.SetBounds(16, 52, 160, 22)
        Me.CHK_Filter_Acceptable.Text = "Acceptable"
        Me.CHK_Filter_Acceptable.Checked = True
        Me.FLY_4QData.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_4QFilter, Me.CHK_Filter_Preferred, Me.CHK_Filter_Acceptable})
        '
        'FLY_EstNs: the specific speed estimation
        '
        Me.FLY_EstNs.SetBounds(0, 0, 440, 290)
        Me.FLY_EstNs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLY_EstNs.OwnerControl = Me.LBL_EstNs
        Me.FLY_EstNs.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.OPT_Est_MC.SetBounds(8, 6, 200, 22)
        Me.OPT_Est_MC.Text = "From the pump curve (BEP)"
        Me.OPT_Est_Custom.SetBounds(216, 6, 150, 22)
        Me.OPT_Est_Custom.Text = "Custom"
        Me.FRM_Est_Flow.SetBounds(8, 32, 205, 76)
        Me.FRM_Est_Flow.Text = "Flow"
        Me.OPT_Est_FlowVol.SetBounds(8, 18, 95, 22)
        Me.OPT_Est_FlowVol.Text = "Volumetric"
        Me.OPT_Est_FlowMass.SetBounds(105, 18, 90, 22)
        Me.OPT_Est_FlowMass.Text = "Mass"
        Me.TXT_Est_Flow.SetBounds(8, 46, 90, 20)
        Me.CMB_Est_FlowUnits.SetBounds(104, 46, 92, 21)
        Me.FRM_Est_Flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_Est_FlowVol, Me.OPT_Est_FlowMass, Me.TXT_Est_Flow, Me.CMB_Est_FlowUnits})
        Me.FRM_Est_Head.SetBounds(222, 32, 205, 76)
        Me.FRM_Est_Head.Text = "Head (per stage)"
        Me.OPT_Est_HeadHGL.SetBounds(8, 18, 95, 22)
        Me.OPT_Est_HeadHGL.Text = "Head"
        Me.OPT_Est_HeadPress.SetBounds(105, 18, 90, 22)
        Me.OPT_Est_HeadPress.Text = "Pressure"
        Me.TXT_Est_Head.SetBounds(8, 46, 90, 20)
        Me.CMB_Est_HeadUnits.SetBounds(104, 46, 92, 21)
        Me.FRM_Est_Head.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_Est_HeadHGL, Me.OPT_Est_HeadPress, Me.TXT_Est_Head, Me.CMB_Est_HeadUnits})
        Me.LBL_Est_Speed.SetBounds(8, 118, 80, 18)
        Me.LBL_Est_Speed.Text = "Speed (rpm)"
        Me.TXT_Est_Speed.SetBounds(92, 115, 80, 20)
        Me.LBL_Est_Stages.SetBounds(222, 118, 60, 18)
        Me.LBL_Est_Stages.Text = "Stages"
        Me.CMB_Est_NumStages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Est_NumStages.SetBounds(286, 115, 60, 21)
        Me.CMB_Est_NumStages.Items.AddRange(New Object() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10})
        Me.FRM_Est_Impeller.SetBounds(8, 144, 110, 76)
        Me.FRM_Est_Impeller.Text = "Impeller"
        Me.OPT_RatioOf1.SetBounds(8, 18, 96, 22)
        Me.OPT_RatioOf1.Text = "Ratio of 1"
        Me.OPT_ImpellerTrimmed.SetBounds(8, 44, 96, 22)
        Me.OPT_ImpellerTrimmed.Text = "Trimmed"
        Me.PNL_ImpellerRatio.SetBounds(106, 14, 296, 58)
        Me.LBL_Est_DiamMax.SetBounds(0, 6, 100, 18)
        Me.LBL_Est_DiamMax.Text = "Max. diameter"
        Me.TXT_Est_DiamMax.SetBounds(104, 4, 70, 20)
        Me.LBL_Est_DiamAct.SetBounds(0, 32, 100, 18)
        Me.LBL_Est_DiamAct.Text = "Actual diameter"
        Me.TXT_Est_DiamAct.SetBounds(104, 30, 70, 20)
        Me.CMB_Est_ImpellerDiamUnits.SetBounds(182, 16, 100, 21)
        Me.PNL_ImpellerRatio.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_Est_DiamMax, Me.TXT_Est_DiamMax, Me.LBL_Est_DiamAct, Me.TXT_Est_DiamAct, Me.CMB_Est_ImpellerDiamUnits})
        Me.FRM_Est_Impeller.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_RatioOf1, Me.OPT_ImpellerTrimmed, Me.PNL_ImpellerRatio})
        Me.LBL_Ns.SetBounds(8, 230, 300, 18)
        Me.LBL_Ns_SuggestedSet.SetBounds(8, 256, 300, 18)
        Me.BTN_Est_Select.SetBounds(316, 252, 70, 26)
        Me.BTN_Est_Select.Text = "Select"
        Me.BTN_Est_Select.Enabled = False
        Me.BTN_Help_EstNs.SetBounds(394, 252, 26, 26)
        Me.BTN_Help_EstNs.Text = "?"
        Me.FLY_EstNs.Controls.AddRange(New System.Windows.Forms.Control() {Me.OPT_Est_MC, Me.OPT_Est_Custom, Me.FRM_Est_Flow, Me.FRM_Est_Head, Me.LBL_Est_Speed, Me.TXT_Est_Speed, Me.LBL_Est_Stages, Me.CMB_Est_NumStages, Me.FRM_Est_Impeller, Me.LBL_Ns, Me.LBL_Ns_SuggestedSet, Me.BTN_Est_Select, Me.BTN_Help_EstNs})
        '
        'FLY_GraphScale: the user's Y scale of the shown graph
        '
        Me.FLY_GraphScale.SetBounds(0, 0, 250, 84)
        Me.FLY_GraphScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLY_GraphScale.OwnerControl = Me.BTN_AdjustGraph
        Me.FLY_GraphScale.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopLeft
        Me.LBL_scaleMin.SetBounds(8, 10, 70, 18)
        Me.LBL_scaleMin.Text = "Minimum Y"
        Me.TXT_scaleMin.SetBounds(80, 8, 70, 20)
        Me.LBL_scaleMax.SetBounds(8, 34, 70, 18)
        Me.LBL_scaleMax.Text = "Maximum Y"
        Me.TXT_scaleMax.SetBounds(80, 32, 70, 20)
        Me.BTN_ScaleOK.SetBounds(164, 6, 76, 22)
        Me.BTN_ScaleOK.Text = "OK"
        Me.BTN_ScaleAUTO.SetBounds(164, 30, 76, 22)
        Me.BTN_ScaleAUTO.Text = "Automatic"
        Me.BTN_ScaleCANCEL.SetBounds(164, 54, 76, 22)
        Me.BTN_ScaleCANCEL.Text = "Cancel"
        Me.FLY_GraphScale.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_scaleMin, Me.TXT_scaleMin, Me.LBL_scaleMax, Me.TXT_scaleMax, Me.BTN_ScaleOK, Me.BTN_ScaleAUTO, Me.BTN_ScaleCANCEL})
        '
        'FLY_InfoPopup
        '
        Me.FLY_InfoPopup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLY_InfoPopup.BackColor = System.Drawing.SystemColors.Info
        Me.LBL_InfoPopup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_InfoPopup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.FLY_InfoPopup.Controls.Add(Me.LBL_InfoPopup)
        '
        'FourQuadDataEntry_Form
        '
        Me.AcceptButton = Me.BTN_OK
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(890, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TAB_Curve, Me.PNL_Buttons, Me.FRM_TransMeth, Me.PNL_4QData, Me.PNL_Top, Me.FLY_4QData, Me.FLY_EstNs, Me.FLY_GraphScale, Me.FLY_InfoPopup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FourQuadDataEntry_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Four Quadrant Data"
        '
        'the handlers of the form's code files
        '
        AddHandler Me.LocationChanged, AddressOf FourQuadDataEntryForm_LocationChanged
        AddHandler Me.MouseUp, AddressOf FourQuadDataEntryForm_MouseUp
        AddHandler Me.Move, AddressOf FourQuadDataEntryForm_Move
        AddHandler Me.BTN_Help_4QSource.Click, AddressOf BTN_Help_4QSource_Click
        AddHandler Me.BTN_Help_TransMeth.Click, AddressOf BTN_Help_TransMeth_Click
        AddHandler Me.BTN_Help_EstNs.Click, AddressOf BTN_Help_EstNs_Click
        AddHandler Me.BTN_Help.Click, AddressOf BTN_Help_Click
        AddHandler Me.LBL_Ns_SuggestedSet.TextChanged, AddressOf LBL_Ns_SuggestedSet_TextChanged
        AddHandler Me.OPT_AngleType_A.CheckedChanged, AddressOf OPT_AngleType_A_CheckedChanged
        AddHandler Me.OPT_AngleType_B.CheckedChanged, AddressOf OPT_AngleType_B_CheckedChanged
        AddHandler Me.CHK_Filter_Preferred.CheckedChanged, AddressOf FilterDatSet_CheckedChanged
        AddHandler Me.CHK_Filter_Acceptable.CheckedChanged, AddressOf FilterDatSet_CheckedChanged
        AddHandler Me.TXT_4QOPTestVal.LostFocus, AddressOf TXT_4QOPTestVal_LostFocus
        AddHandler Me.GRD_FourQuad.MouseWheel, AddressOf GRD_FourQuad_MouseWheel
        AddHandler Me.TRK_4QOP.MouseUp, AddressOf TRK_4QOP_MouseUp
        AddHandler Me.TRK_4QOP.ValueChanged, AddressOf TRK_4QOP_ValueChanged
        AddHandler Me.FLY_4QData.Hidden, AddressOf FLY_4QData_Hidden
        AddHandler Me.FLY_4QData.Shown, AddressOf FLY_4QData_Shown
        AddHandler Me.FLY_EstNs.Hiding, AddressOf FLY_EstNs_Hiding
        AddHandler Me.FLY_EstNs.Showing, AddressOf FLY_EstNs_Showing
        AddHandler Me.OPT_Est_FlowVol.CheckedChanged, AddressOf OPT_Est_FlowVol_CheckedChanged
        AddHandler Me.OPT_Est_FlowMass.CheckedChanged, AddressOf OPT_Est_FlowMass_CheckedChanged
        AddHandler Me.OPT_Est_HeadHGL.CheckedChanged, AddressOf OPT_Est_HeadHGL_CheckedChanged
        AddHandler Me.OPT_Est_HeadPress.CheckedChanged, AddressOf OPT_Est_HeadPress_CheckedChanged
        AddHandler Me.CMB_Est_NumStages.DropDownClosed, AddressOf CMB_Est_NumStages_DropDownClosed
        AddHandler Me.BTN_Est_Select.Click, AddressOf BTN_Est_Select_Click
        AddHandler Me.OPT_RatioOf1.CheckedChanged, AddressOf OPT_RatioOf1_CheckedChanged
        AddHandler Me.OPT_ImpellerTrimmed.CheckedChanged, AddressOf OPT_ImpellerTrimmed_CheckedChanged
        AddHandler Me.GRA_Head.Paint, AddressOf GRA_Head_Paint
        AddHandler Me.GRA_Power.Paint, AddressOf GRA_Power_Paint
        AddHandler Me.GRA_Efficiency.Paint, AddressOf GRA_Efficiency_Paint
        AddHandler Me.GRA_Efficiency.MouseWheel, AddressOf GRA_Efficiency_MouseWheel
        AddHandler Me.GRA_Head.AxisScaleChanged, AddressOf QG_AxisScaleChanged
        AddHandler Me.GRA_Efficiency.AxisScaleChanged, AddressOf QG_AxisScaleChanged
        AddHandler Me.GRA_Power.AxisScaleChanged, AddressOf QG_AxisScaleChanged
        AddHandler Me.GRA_4Q.AxisScaleChanged, AddressOf QG_AxisScaleChanged
        AddHandler Me.BTN_CopyImage.Click, AddressOf BTN_CopyImage_Click
        AddHandler Me.BTN_CopySet.Click, AddressOf BTN_CopySet_Click
        AddHandler Me.BTN_AdjustGraph.Click, AddressOf BTN_AdjustGraph_Click
        AddHandler Me.BTN_ScaleOK.Click, AddressOf BTN_ScaleOK_Click
        AddHandler Me.BTN_ScaleAUTO.Click, AddressOf BTN_ScaleAUTO_Click
        AddHandler Me.BTN_ScaleCANCEL.Click, AddressOf BTN_ScaleCANCEL_Click
        Me.ResumeLayout(True)

    End Sub
    Friend WithEvents PNL_Top As System.Windows.Forms.Panel
    Friend WithEvents LBL_4QSource As System.Windows.Forms.Label
    Friend WithEvents CMB_FourQuadDataSource As CommonGUI.AFTComboBox
    Friend WithEvents BTN_Help_4QSource As System.Windows.Forms.Button
    Friend WithEvents BTN_4QFilter As System.Windows.Forms.Button
    Friend WithEvents IMG_LeftDownChev As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_EstNs As System.Windows.Forms.Label
    Friend WithEvents IMG_RightDownChev As System.Windows.Forms.PictureBox
    Friend WithEvents PNL_4QData As CommonGUI.AFTPanelXpand
    Friend WithEvents FRM_AngleType As System.Windows.Forms.GroupBox
    Friend WithEvents FRM_TransMeth As System.Windows.Forms.GroupBox
    Friend WithEvents OPT_TransMeth_BEP As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_TransMeth_SSOP As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_TransMeth_Custom As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_TransMeth_Flow As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TransMeth_FlowUnits As System.Windows.Forms.Label
    Friend WithEvents BTN_Help_TransMeth As System.Windows.Forms.Button
    Friend WithEvents PNL_Buttons As System.Windows.Forms.Panel
    Friend WithEvents BTN_AdjustGraph As System.Windows.Forms.Button
    Friend WithEvents BTN_CopyImage As System.Windows.Forms.Button
    Friend WithEvents BTN_CopySet As System.Windows.Forms.Button
    Friend WithEvents BTN_Help As System.Windows.Forms.Button
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents TAB_Curve As System.Windows.Forms.TabControl
    Friend WithEvents TAB_Head As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Efficiency As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Power As System.Windows.Forms.TabPage
    Friend WithEvents TAB_4Q As System.Windows.Forms.TabPage
    Friend WithEvents GRA_Head As QuickGraph
    Friend WithEvents GRA_Efficiency As QuickGraph
    Friend WithEvents GRA_Power As QuickGraph
    Friend WithEvents GRA_4Q As QuickGraph
    Friend WithEvents PNL_SSOP As System.Windows.Forms.Panel
    Friend WithEvents FLY_4QData As DevExpress.Utils.FlyoutPanel
    Friend WithEvents LBL_4QFilter As System.Windows.Forms.Label
    Friend WithEvents CHK_Filter_Preferred As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_Filter_Acceptable As System.Windows.Forms.CheckBox
    Friend WithEvents FLY_EstNs As DevExpress.Utils.FlyoutPanel
    Friend WithEvents OPT_Est_MC As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_Est_Custom As System.Windows.Forms.RadioButton
    Friend WithEvents FRM_Est_Flow As System.Windows.Forms.GroupBox
    Friend WithEvents OPT_Est_FlowVol As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_Est_FlowMass As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_Est_Flow As System.Windows.Forms.TextBox
    Friend WithEvents CMB_Est_FlowUnits As CommonGUI.AFTUnitComboBox
    Friend WithEvents FRM_Est_Head As System.Windows.Forms.GroupBox
    Friend WithEvents OPT_Est_HeadHGL As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_Est_HeadPress As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_Est_Head As System.Windows.Forms.TextBox
    Friend WithEvents CMB_Est_HeadUnits As CommonGUI.AFTUnitComboBox
    Friend WithEvents LBL_Est_Speed As System.Windows.Forms.Label
    Friend WithEvents TXT_Est_Speed As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Est_Stages As System.Windows.Forms.Label
    Friend WithEvents CMB_Est_NumStages As System.Windows.Forms.ComboBox
    Friend WithEvents FRM_Est_Impeller As System.Windows.Forms.GroupBox
    Friend WithEvents OPT_RatioOf1 As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_ImpellerTrimmed As System.Windows.Forms.RadioButton
    Friend WithEvents PNL_ImpellerRatio As System.Windows.Forms.Panel
    Friend WithEvents LBL_Est_DiamMax As System.Windows.Forms.Label
    Friend WithEvents TXT_Est_DiamMax As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Est_DiamAct As System.Windows.Forms.Label
    Friend WithEvents TXT_Est_DiamAct As System.Windows.Forms.TextBox
    Friend WithEvents CMB_Est_ImpellerDiamUnits As CommonGUI.AFTUnitComboBox
    Friend WithEvents LBL_Ns As System.Windows.Forms.Label
    Friend WithEvents BTN_Help_EstNs As System.Windows.Forms.Button
    Friend WithEvents FLY_GraphScale As DevExpress.Utils.FlyoutPanel
    Friend WithEvents LBL_scaleMin As System.Windows.Forms.Label
    Friend WithEvents TXT_scaleMin As System.Windows.Forms.TextBox
    Friend WithEvents LBL_scaleMax As System.Windows.Forms.Label
    Friend WithEvents TXT_scaleMax As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ScaleOK As System.Windows.Forms.Button
    Friend WithEvents BTN_ScaleAUTO As System.Windows.Forms.Button
    Friend WithEvents BTN_ScaleCANCEL As System.Windows.Forms.Button
End Class
