''' <summary>
''' Resets and loads the model held in GlobalDeclarations. OpenNamedBuildFile clears everything
''' first, parses each record into local collections, checks junction types and the pipe count, and
''' only then copies into the global arrays. A refused file therefore leaves an empty model. Pump
''' records are applied last because they need the junction array to exist.
''' </summary>
Module ModelFile

    ''' <summary>
    ''' Empties the model: pipes, junctions, counts, fluid and scenarios. A new model has one
    ''' scenario, the base scenario, and the default checkpoint settings.
    ''' </summary>
    Friend Sub ClearModel()
        MaxPipeIndex = 0
        MaxJctIndex = 0
        PipeObj = {Nothing}
        JctObj = {Nothing}
        ' ReDim without Preserve sets every type count back to zero.
        ReDim NumberOfComponentTypes(29)
        SystemData = New SystemDataType
        ScenarioMgr = New ScenarioManager
        ' Every model starts with this scenario; a file with SCENARIO records replaces the list.
        ScenarioMgr.Scenario.Add(New ScenarioData With {.Name = "Base Scenario", .FullPath = "Base Scenario"})
        Call ComponentData.LoadTransientControlDefaults(ComponentData.TransientControl)
    End Sub

    ''' <summary>
    ''' Reads the model file ProjectPathName: one record a line, fields after "=" separated by
    ''' commas, "'" starts a comment. The first scenario in the file is the current one. A refused
    ''' model leaves the model and the workspace empty.
    ''' </summary>
    Friend Sub OpenNamedBuildFile()
        Dim Pipes As New Dictionary(Of Integer, PipeData)
        Dim Jcts As New List(Of JunctionCommon)
        Dim Scenarios As New List(Of ScenarioData)
        Dim Pumps As New List(Of String())

        Call ClearModel()
        Call FORMWorkspace.DiagramWS.RENVEVIAClear()
        For Each Line As String In System.IO.File.ReadAllLines(ProjectPathName)
            ' Everything after the first apostrophe is dropped, even inside a name:
            ' "JUNCTION=3,1,Bob's pump" keeps only "Bob".
            If Line.Contains("'") Then Line = Line.Substring(0, Line.IndexOf("'"))
            If Not Line.Contains("=") Then Continue For
            ' Fields are split on commas and trimmed, so "PIPE = 4, 1, 2" gives 4, 1 and 2;
            ' keywords outside the Select Case are ignored.
            Dim F() As String = Line.Substring(Line.IndexOf("=") + 1).Split(","c).Select(Function(S) S.Trim).ToArray
            Select Case ToUpperRENVEVIA(Line.Substring(0, Line.IndexOf("=")).Trim)
                Case "FLUID"
                    ' A later FLUID record overwrites an earlier one.
                    SystemData.ProjectFluid(1) = New FluidData With {.FluidType = CInt(F(0)), .FluidName = F(1), .Density = Val(F(2))}
                Case "SCENARIO"
                    ' Only the exact field "1" turns automated sizing on.
                    Scenarios.Add(New ScenarioData With {.Name = F(0), .FullPath = F(1), .UsesAutomatedSizing = (F(2) = "1")})
                Case "JUNCTION"
                    Jcts.Add(New JunctionCommon With {.JctIndex = CInt(F(0)), .JctType = CInt(F(1)), .JctName = F(2)})
                Case "PUMP"
                    Pumps.Add(F)
                Case "PIPE"
                    ' Dictionary.Add throws on a repeated pipe number.
                    Pipes.Add(CInt(F(0)), New PipeData With {.UpJct = CInt(F(1)), .DnJct = CInt(F(2)), .Wavespeed = Val(F(3)), .WavespeedUnits = F(4), .WavespeedSource = CInt(F(5))})
            End Select
        Next

        For Each Jct As JunctionCommon In Jcts
            ' The first junction of an unsupported type stops the load.
            If IsJctTypeValidForApp(Jct.JctType) = False Then
                Call ShowMessage("Junction " & Jct.JctIndex & " is of a type (" & Jct.JctType & ") that " & RENVEVIAAppName & " does not have." & vbNewLine & vbNewLine & ProjectPathName, MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
                Call ClearModel()
                Exit Sub
            End If
        Next
        If Pipes.Count > MaxAllowedPipes Then
            Call ShowMessage("This model has " & Pipes.Count & " pipes. " & RENVEVIAAppName & " allows at most " & MaxAllowedPipes & ".", MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
            Call ClearModel()
            Exit Sub
        End If

        ' DefaultIfEmpty(0) keeps Max from throwing when the file has no junctions, giving an
        ' array with only slot 0.
        MaxJctIndex = Jcts.Select(Function(J) J.JctIndex).DefaultIfEmpty(0).Max
        ReDim JctObj(MaxJctIndex)
        For Each Jct As JunctionCommon In Jcts
            ' Junctions 2 and 5 give a six-slot array with slots 0, 1, 3 and 4 left Nothing.
            JctObj(Jct.JctIndex) = Jct
            NumberOfComponentTypes(Jct.JctType) += 1
        Next
        MaxPipeIndex = Pipes.Keys.DefaultIfEmpty(0).Max
        ReDim PipeObj(MaxPipeIndex)
        For Each Pipe As KeyValuePair(Of Integer, PipeData) In Pipes
            PipeObj(Pipe.Key) = Pipe.Value
            ' Each pipe end counts once at its junction, so both end junctions must be listed in
            ' the file.
            JctObj(Pipe.Value.UpJct).NumberOfPipes += 1
            JctObj(Pipe.Value.DnJct).NumberOfPipes += 1
        Next
        For Each F As String() In Pumps
            ' F(0) is the junction number the pump record belongs to.
            JctObj(CInt(F(0))).JPump = ReadPumpRecord(F)
        Next
        ' With no SCENARIO records, the base scenario from ClearModel stays.
        If Scenarios.Count > 0 Then ScenarioMgr.Scenario = Scenarios

        Call FORMWorkspace.DiagramWS.ShowModel()
        Call SetDemoModulesByScenario()
    End Sub

End Module
