Module Output_Mod

    Friend SpecialOutputFlags(9) As Single 'the model's special output flags; no model file sets one

    Friend Function GetSpecialOutputFlags(ByVal Index As Integer, ByVal Reserved As Boolean) As Single
        Return SpecialOutputFlags(Index)
    End Function

    ''' <summary>
    ''' Pump summary output of the junctions JStart(1 to NumJcts) into JVar, in Units: the pump's
    ''' volumetric or mass flow at its operating point; 0 where there is no output.
    ''' </summary>
    Friend Sub GetPumpSumOutputVars(ByVal NumJcts As Integer, ByVal JStart() As Integer, ByRef JVar() As Double, ByVal OutputVar As GlobalDeclarations.pumpsumOutputEnum, ByVal Units As String,
                                    ByVal TimeStep As Integer, ByVal Transient As Boolean, ByVal SteadyState As Boolean, ByVal ScenarioIndex As Integer, ByVal Reserved As Boolean)
        For I As Integer = 1 To NumJcts
            Dim Values() As Double = Nothing
            JVar(I) = 0
            If ComponentData.OutputData.IsThereOutput AndAlso ComponentData.OutputData.PumpSummary.TryGetValue(JStart(I), Values) Then
                If OutputVar = GlobalDeclarations.pumpsumOutputEnum.H_OP_Flow Then
                    JVar(I) = Values(0) * VolumetricFlowRateUnits(Units)
                Else
                    JVar(I) = Values(1) * MassFlowRateUnits(Units)
                End If
            End If
        Next
    End Sub

End Module

''' <summary>Settings of the four quadrant data form.</summary>
Module FourQuadParams
    'with steady-state output, the test point starts at the pump's operating point
    Friend FourQuadSSOPOnEntry As Boolean = True
End Module
