''' <summary>The model's component and run settings.</summary>
Friend NotInheritable Class ComponentData

    ''' <summary>When a diagnostic checkpoint file is written.</summary>
    Friend Enum CheckpointDiagFreq
        Never
        OnSimulationEndingError
    End Enum

    Friend Shared Function Text(ByVal Frequency As CheckpointDiagFreq) As String
        If Frequency = CheckpointDiagFreq.Never Then Return "Never"
        Return "On Simulation Ending Error"
    End Function

    ''' <summary>The transient run's checkpoint settings.</summary>
    Friend Structure TransientControlStyle
        Friend CheckpointWriteAtEndOfRun As Boolean
        Friend CheckpointOnErrorFileLimit As Integer
        Friend CheckpointCreateAtTimeOpt As CheckpointDiagFreq
        Friend CheckpointSpecifiedTime As Double
        Friend CheckpointSpecifiedTimeUnits As String
        Friend CheckpointCreateAtStepOpt As CheckpointDiagFreq
        Friend CheckpointSpecifiedStep As Integer
        Friend CheckpointCreateAtPeriodicStepOpt As CheckpointDiagFreq
        Friend CheckpointSpecifiedStepInterval As Integer
        Friend CheckpointCreateForFinalStepsOpt As CheckpointDiagFreq
        Friend CheckpointSpecifiedFinalStepCount As Integer
    End Structure

    ''' <summary>The open model's settings.</summary>
    Friend Shared TransientControl As TransientControlStyle

    Friend Shared Sub LoadTransientControlDefaults(ByRef Data As TransientControlStyle)
        Data = New TransientControlStyle With {.CheckpointOnErrorFileLimit = 5, .CheckpointSpecifiedTimeUnits = "seconds", .CheckpointSpecifiedStep = 1,
            .CheckpointSpecifiedStepInterval = 100, .CheckpointCreateForFinalStepsOpt = CheckpointDiagFreq.OnSimulationEndingError, .CheckpointSpecifiedFinalStepCount = 10}
    End Sub


    ''' <summary>
    ''' The results of the last run, by pump junction: flow (gal/min) and mass flow (lbm/sec) at the
    ''' operating point. This demo runs no model (ConfirmDemoForm refuses every run), so there are none.
    ''' </summary>
    Friend NotInheritable Class OutputData
        Friend Shared IsThereOutput As Boolean
        Friend Shared PumpSummary As New Dictionary(Of Integer, Double())
    End Class

End Class
