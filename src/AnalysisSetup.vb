''' <summary>The settings of the Analysis Setup window.</summary>
Friend NotInheritable Class AnalysisSetup

    Friend Enum Section
        ALL_SECTIONS_IN_GROUP
    End Enum

    ''' <summary>A copy of the transient checkpoint settings.</summary>
    Friend Class TransientData
        Friend Checkpoint As ComponentData.TransientControlStyle

        ''' <summary>Copies Source's settings (the one section there is).</summary>
        Friend Sub CopyMeFrom(ByVal Source As TransientData, ByVal Part As Section)
            Checkpoint = Source.Checkpoint
        End Sub

        ''' <summary>Copies ComponentData.TransientControl into this copy.</summary>
        Friend Sub SyncInternalData()
            Checkpoint = ComponentData.TransientControl
        End Sub
    End Class

End Class
