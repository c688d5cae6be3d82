Public Class VersionTests

    <Fact>
    Public Sub StartOpensTheShowcase()
        StartProgram()
        Assert.StartsWith("RENVEVIA Impulse Version 10 Demo", MDI.Text)
        Assert.Equal(4, DemoType)
        Assert.Equal(99999, MaxAllowedPipes)
        Assert.Equal("US - RENVEVIA Impulse Demo Showcase.imp", ProjectName)
        Assert.False(MDI.tb_ShowAllObjs.Enabled)
        Assert.False(Menus.tb_Help_HowtoOrder.Visible)
        Assert.False(Menus.tb_Help_ChangeDemoOption.Visible)
        Assert.Same(Menus.MNU_Main, MDI.MainMenuStrip)
        Dim Lines As String() = CodeBase.My.MyProject.Forms.FORMWorkspace.DiagramWS.Items.Cast(Of String).ToArray
        Assert.Equal(MaxJctIndex + MaxPipeIndex, Lines.Length)
        Assert.Contains("Pump", Lines(1))
    End Sub

    <Fact>
    Public Sub MissingShowcaseIsReported()
        StartProgram()
        ' The showcase is renamed away and put back in Finally, so later tests still find it. A
        ' failed load leaves no junctions.
        Dim Showcase As String = ProjectPathName.Replace("\", "/")
        System.IO.File.Move(Showcase, Showcase & ".away")
        Try
            Dim Msg As String = WhileDialog(Sub() SetupDemo())
            Assert.Contains("Cannot find the Demo Showcase model", Msg)
            Assert.Equal(0, MaxJctIndex)
        Finally
            System.IO.File.Move(Showcase & ".away", Showcase)
        End Try
    End Sub

    <Fact>
    Public Sub FileNewEmptiesModelAndWorkspace()
        StartProgram()
        Menus.MNU_File_New.PerformClick()
        Assert.Equal(0, MaxPipeIndex)
        Assert.Equal(0, MaxJctIndex)
        ' Type 8 is the pump type in model lines, so no pumps remain.
        Assert.Equal(0, NumberOfComponentTypes(8))
        Assert.Equal("", ProjectName)
        Assert.Empty(CodeBase.My.MyProject.Forms.FORMWorkspace.DiagramWS.Items)
    End Sub

    ''' <summary>
    ''' CheckDemoOK(True) refuses each name with its own message. Result starts at 1, so a 0
    ''' afterwards proves the call ran and refused.
    ''' </summary>
    <Theory>
    <InlineData("US - Pump Trip With Check Valve.imp", "This Example file has been modified.")>
    <InlineData("US - My Own Model.imp", "You may only open one of the Example or Verification files in demo version.")>
    <InlineData("ImpVerify3.imp", "This Verification file has been modified.")>
    <InlineData("US - Positive Displacement Pulsation Study - PFA.imp", "Pulsation Frequency Analysis")>
    Public Sub OpenIsRefusedByTheDemoCheck(ByVal Name As String, ByVal Expected As String)
        StartProgram()
        ProjectPathName = ModelFile(Name, "Fluid=1,Water (liquid),62.3")
        ProjectName = Name
        Dim Result As Integer = 1
        Assert.Contains(Expected, WhileDialog(Sub() Result = CheckDemoOK(True)))
        Assert.Equal(0, Result)
    End Sub

    <Fact>
    Public Sub OpenNamedBuildFileCountsAndRefuses()
        StartProgram()
        Assert.Null(OpenModel(ModelFile("Counts.imp", "Fluid=1,Water (liquid),62.3 ' water", "Junction=1,2,A", "Junction=2,1,Tee", "Junction=3,2,B",
                                        "Junction=4,2,C", "Pipe=1,1,2,2250,feet/sec,0", "Pipe=2,2,3,2250,feet/sec,0", "Pipe=3,2,4,2250,feet/sec,0")))
        Assert.Equal(3, NumberOfComponentTypes(2))
        Assert.Equal(3, JctObj(2).NumberOfPipes)
        Assert.Equal(62.3, SystemData.ProjectFluid(1).Density)
        Assert.Equal("Base Scenario", ScenarioMgr.Scenario(ScenarioMgr.CurrentNumber).Name)

        Assert.Contains("(15)", OpenModel(ModelFile("Type.imp", "Fluid=1,Oil,55", "Junction=1,15,Bad", "Junction=2,2,A", "Pipe=1,1,2,2250,feet/sec,0")))
        Assert.Equal(0, MaxJctIndex)
        Assert.Equal("", SystemData.ProjectFluid(1).FluidName)
        Assert.Empty(CodeBase.My.MyProject.Forms.FORMWorkspace.DiagramWS.Items)

        MaxAllowedPipes = 1
        Assert.Contains("at most 1", OpenModel(ModelFile("Cap.imp", "Junction=1,2,A", "Junction=2,2,B", "Pipe=1,1,2,1,feet/sec,0", "Pipe=2,2,1,1,feet/sec,0")))
        Assert.Equal(0, MaxPipeIndex)
    End Sub

    <Fact>
    Public Sub AppVersionStrings()
        StartProgram()
        Dim Expected As String() = {"RENVEVIA Impulse Version 10 Demo", "Version 10 Demo", "", "Version 10 Demo", "", "RENVEVIA Impulse",
                                    "RENVEVIA Impulse 10", "10 Demo", "1.0.0", ""}
        For Kind As Integer = 0 To 9
            Assert.Equal(Expected(Kind), GetAppVersionString(Kind))
        Next
    End Sub

    Private Shared ReadOnly NewLayout As String() = {"Fluid=1,Water (liquid),62.3", "Junction=1,2,R1", "Junction=2,2,R2", "Junction=3,8,P1", "Junction=4,8,P2",
        "Junction=5,24,S", "Junction=6,1,T2", "Junction=7,1,T3", "Junction=8,1,T4", "Pipe=1,1,5,1,feet/sec,0", "Pipe=2,2,5,1,feet/sec,0",
        "Pipe=3,5,8,1,feet/sec,0", "Pipe=4,8,6,1,feet/sec,0", "Pipe=5,8,7,1,feet/sec,0", "Pipe=6,8,4,1,feet/sec,0", "Pipe=7,7,3,1,feet/sec,0", "Pipe=8,7,6,1,feet/sec,0"}
    Private Shared ReadOnly OldLayout As String() = {"Fluid=1,Water (liquid),62.3", "Junction=1,2,R1", "Junction=2,2,R2", "Junction=3,2,R3",
        "Junction=4,8,P", "Junction=5,1,T", "Pipe=1,1,4,1,feet/sec,0", "Pipe=2,4,5,1,feet/sec,0", "Pipe=3,5,2,1,feet/sec,0", "Pipe=4,5,3,1,feet/sec,0"}

    ''' <summary>
    ''' Option 1 holds only while DemoType is 1. Both layouts pass, but the old layout fails with
    ''' oil in place of water.
    ''' </summary>
    <Fact>
    Public Sub DemoOption1Layouts()
        StartProgram()
        OpenModel(ModelFile("New.imp", NewLayout))
        DemoType = 1
        Assert.True(DemoOption1Valid())
        DemoType = 4
        Assert.False(DemoOption1Valid())

        OpenModel(ModelFile("Old.imp", OldLayout))
        DemoType = 1
        Assert.True(DemoOption1Valid())
        OpenModel(ModelFile("Oil.imp", OldLayout.Select(Function(L) L.Replace("Water (liquid)", "Oil")).ToArray))
        DemoType = 1
        Assert.False(DemoOption1Valid())
    End Sub

    ''' <summary>
    ''' Option 2 needs pipe 2 to match pipe 1's 2250 feet/sec. 2250.05 is close enough and 2249.8 is
    ''' not. A different unit text or last field also fails.
    ''' </summary>
    <Theory>
    <InlineData("2250.05,feet/sec,0", True)>
    <InlineData("2249.8,feet/sec,0", False)>
    <InlineData("2250,feet/s,0", False)>
    <InlineData("2250,feet/sec,1", False)>
    Public Sub DemoOption2WaveSpeeds(ByVal Pipe2 As String, ByVal Valid As Boolean)
        StartProgram()
        OpenModel(ModelFile("Wave.imp", "Junction=1,2,A", "Junction=2,2,B", "Pipe=1,1,2,2250,feet/sec,0", "Pipe=2,2,1," & Pipe2))
        Assert.Equal(Valid, DemoOption2Valid())
    End Sub

    ''' <summary>
    ''' The short notice ends with the pointer to Help/About. Opening a model with a sized scenario
    ''' adds the sizing credit to both forms of the notice.
    ''' </summary>
    <Fact>
    Public Sub CopyrightAndAutomatedSizing()
        StartProgram()
        Assert.EndsWith("See Help/About for additional details.", GetCopyrightInfo())
        Assert.Contains("Madison Technical Software", GetCopyrightInfo(True))
        Assert.DoesNotContain("IntelliFlow", GetCopyrightInfo(True))
        OpenModel(ModelFile("Sizing.imp", "Scenario=Base,Base,0", "Scenario=Sized,Base/Sized,1"))
        Assert.Contains("IntelliFlow", GetCopyrightInfo())
        Assert.Contains("Vanderplaats", GetCopyrightInfo(True))
    End Sub

    <Fact>
    Public Sub KeyboardShortcutsAndRand()
        Dim Lines() As String = Nothing
        Dim Count As Integer
        BuildKeyboardString(Lines, Count)
        Assert.Equal(28, Count)
        Assert.Equal(28, Lines.GetUpperBound(0))
        Assert.Equal("Selection  - Default Mode (No Tool)", Lines(1))
        Dim Draws As Integer() = Enumerable.Range(0, 600).Select(Function(I) GetRand(6)).ToArray
        Assert.Equal(1, Draws.Min)
        Assert.Equal(6, Draws.Max)
        Assert.Equal(1, GetRand(0))
    End Sub

    <Fact>
    Public Sub JunctionTypesOfThisProgram()
        Dim Valid As Integer() = Enumerable.Range(-1, 33).Where(Function(T) IsJctTypeValidForApp(T)).ToArray
        Assert.Equal(Enumerable.Range(1, 29).Except({15, 18, 26, 27}), Valid)
    End Sub

    <Fact>
    Public Sub DemoLicenceFeatureIsRefused()
        StartProgram()
        Assert.Equal(0, elDemoTransactionIDCurrent)
        Assert.Equal("DEMO:RENVEVIA IMPULSE DEMO SHOWCASE.IMP-BASE SCENARIO", elDemoTransactionIDCurrentDescription)
    End Sub

    ''' <summary>
    ''' The About box shows the sizing credit because the opened model has a sized scenario.
    ''' </summary>
    <Fact>
    Public Sub HelpMenuItems()
        StartProgram()
        OpenModel(ModelFile("Sizing.imp", "Scenario=Sized,Base/Sized,1"))
        Dim About As String = WhileDialog(Sub() Menus.MNU_Help_About.PerformClick())
        Assert.Contains("Vanderplaats Research & Development", About)
        Assert.Contains("RENVEVIA Impulse 10" & vbCrLf & "Version 10 Demo", About)
        Assert.Contains("Portions Copyright", About)
        Assert.Contains("Warning:  This product is licensed", About)
        Assert.Contains("SHIFT-CTRL-F5 function key", WhileDialog(Sub() Menus.MNU_Help_Keyboard.PerformClick()))
        Assert.Contains("https://www.renvevia.com", WhileDialog(Sub() Menus.MNU_Help_Support.PerformClick()))
    End Sub

    ''' <summary>
    ''' Show stays disabled until a database is chosen. The first database is the sample file with
    ''' four records, and ShowDBFromCnnct opens the same form by the database's name.
    ''' </summary>
    <Fact>
    Public Sub DatabaseContents()
        StartProgram()
        Dim Shown As String = WhileDialog(Sub() Menus.MNU_Database_ShowContents.PerformClick(),
            Sub(Dlg)
                Dim DB As DBShowContent_Form = CType(Dlg, DBShowContent_Form)
                Assert.False(DB.BTN_Show.Enabled)
                DB.CMB_Database.SelectedIndex = 0
                Assert.EndsWith("Sample.dat", DB.LBL_DBFileName.Text)
                DB.BTN_Show.PerformClick()
                Assert.Equal(4, DB.LST_Records.Items.Count)
            End Sub)
        Assert.Contains("Sample Pipe Materials (demo database)", Shown)

        Dim Records As Integer
        WhileDialog(Sub() ShowDBFromCnnct("Sample Pipe Materials (demo database)"),
            Sub(Dlg)
                Dim DB As DBShowContent_Form = CType(Dlg, DBShowContent_Form)
                DB.BTN_Show.PerformClick()
                Records = DB.LST_Records.Items.Count
            End Sub)
        Assert.Equal(4, Records)
    End Sub

End Class
