Friend Enum PumpUnitFlowType
    VolumeFlowRate
    MassFlowRate
End Enum

Friend Enum PumpUnitPressureType
    HeadHGL
    Pressure
End Enum

Friend Enum FourQuadTransType
    atBEP
    atSteadyStateOP
    atUserDefinedOP
End Enum

Friend Enum FourQuadRatedCond
    atBEP
    atSteadyState
End Enum

''' <summary>A pump junction's data (JunctionCommon.JPump).</summary>
Friend Class PumpData
    'standard curve in the pump's units, one point a row: flow, head or pressure rise, efficiency (%), power (hp)
    Friend Curve As New List(Of Double())
    Friend RatedSpeed As Single 'rpm
    Friend NumStages As Integer = 1
    Friend FlowType As PumpUnitFlowType
    Friend FlowUnits As String = "gal/min"
    Friend PressureType As PumpUnitPressureType
    Friend PressureUnits As String = "feet"

    'four quadrant data: the chosen set (0 = User Specified), the user's rows (angle, WH, WB), the angle type
    Friend FourQuadDataSet As Integer
    Friend FourQuadUserData As New List(Of Double())
    Friend FourQuadAngleTypeB As Boolean
    Friend FourQuadEntry_TransformType As FourQuadTransType
    Friend FourQuadRatedConditions As FourQuadRatedCond
    Friend FourQuadEntry_TransformFlow As Single
    Friend FourQuadEntry_TransformTestedOP As Integer

    'specific speed estimation
    Friend InertiaEstimate_isCustom As Boolean
    Friend InertiaEstimate_FlowType As PumpUnitFlowType
    Friend InertiaEstimate_PressType As PumpUnitPressureType
    Friend InertiaEstimate_RatedFlow As Single
    Friend InertiaEstimate_RatedFlowUnits As String = ""
    Friend InertiaEstimate_RatedHead As Single
    Friend InertiaEstimate_RatedHeadUnits As String = ""
    Friend InertiaEstimate_NumStages As Integer
    Friend InertiaEstimate_RatedSpeed As Single
    Friend InertiaEstimate_ImpellerMax As Single
    Friend InertiaEstimate_ImpellerActual As Single
    Friend InertiaEstimate_ImpellerUnits As String = ""

    ''' <summary>
    ''' The index of the data set whose specific speed is nearest to Ns; with PreferredOnly, among
    ''' the Preferred sets only.
    ''' </summary>
    Friend Function GetSuggested4QDataSetIndex(ByVal Ns As Double, ByVal PreferredOnly As Boolean) As Integer
        Dim Suggested As Integer = 0
        For Index As Integer = 1 To FourQuadSets.Count
            With FourQuadSets(Index - 1)
                If PreferredOnly AndAlso .Quality <> "Preferred" Then Continue For
                If Suggested = 0 OrElse Math.Abs(.SpecificSpeed - Ns) < Math.Abs(FourQuadSets(Suggested - 1).SpecificSpeed - Ns) Then Suggested = Index
            End With
        Next
        Return Suggested
    End Function

    ''' <summary>The curve's best efficiency point.</summary>
    Friend Function BEP() As Double()
        Return Curve.OrderByDescending(Function(P) P(2)).First
    End Function

    Friend Function Clone() As PumpData
        Dim Copy As PumpData = CType(Me.MemberwiseClone, PumpData)
        Copy.FourQuadUserData = New List(Of Double())(FourQuadUserData)
        Return Copy
    End Function
End Class

''' <summary>A four quadrant data set: rows of angle (degrees), WH and WB.</summary>
Friend Class FourQuadDataSet
    Friend Name As String = ""
    Friend SpecificSpeed As Double 'US units
    Friend Quality As String = ""
    Friend Rows As New List(Of Double())
End Class

Module Pump_Mod

    Private Sets As List(Of FourQuadDataSet)

    ''' <summary>The data sets shipped in FourQuad\FourQuadDataSets.txt; set N is item N - 1.</summary>
    Friend Function FourQuadSets() As List(Of FourQuadDataSet)
        If Sets Is Nothing Then
            Sets = New List(Of FourQuadDataSet)
            For Each Line As String In System.IO.File.ReadAllLines(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "FourQuad", "FourQuadDataSets.txt"))
                If Line.StartsWith("'") OrElse Line.Trim = "" Then Continue For
                Dim F() As String = Line.Substring(Line.IndexOf("=") + 1).Split(","c)
                If Line.StartsWith("Set=") Then
                    Sets.Add(New FourQuadDataSet With {.Name = F(0), .SpecificSpeed = Val(F(1)), .Quality = F(2)})
                Else
                    Sets.Last.Rows.Add(F.Select(Function(S) Val(S)).ToArray)
                End If
            Next
        End If
        Return Sets
    End Function

    ''' <summary>A data set's list text; with ShowQuality its quality group is added.</summary>
    Friend Function GetPumpFourQuadText(ByVal Index As Integer, ByVal ShowQuality As Boolean) As String
        If Index = 0 Then Return "User Specified"
        With FourQuadSets(Index - 1)
            Return "Ns " & .SpecificSpeed & " - " & .Name & If(ShowQuality, " (" & .Quality & ")", "")
        End With
    End Function

    ''' <summary>
    ''' Pump=junction,rated speed,stages,flow units,head units,data set,then one field a curve point:
    ''' "flow head efficiency power".
    ''' </summary>
    Friend Function ReadPumpRecord(ByVal F() As String) As PumpData
        Dim Pump As New PumpData With {.RatedSpeed = CSng(Val(F(1))), .NumStages = CInt(F(2)), .FlowUnits = F(3), .PressureUnits = F(4), .FourQuadDataSet = CInt(F(5))}
        If MassFlowRateUnits.ContainsKey(Pump.FlowUnits) Then Pump.FlowType = PumpUnitFlowType.MassFlowRate
        If PressureDifferentialUnits.ContainsKey(Pump.PressureUnits) Then Pump.PressureType = PumpUnitPressureType.Pressure
        For Each Point As String In F.Skip(6)
            Pump.Curve.Add(Point.Split(" "c).Select(Function(S) Val(S)).ToArray)
        Next
        Return Pump
    End Function

End Module
