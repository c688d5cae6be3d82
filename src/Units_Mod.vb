Module Units_Mod

    Friend Sub Load_Time_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Call LoadUnits(Combo, {"seconds", "minutes", "hours"})
    End Sub

    'unit lists: how many of each unit make one base unit (gal/min, lbm/sec, feet, psid)
    Friend ReadOnly VolumetricFlowRateUnits As New Dictionary(Of String, Double) From {{"gal/min", 1}, {"ft3/sec", 1 / 448.831}, {"m3/hr", 0.2271247}, {"liters/sec", 0.06309020}}
    Friend ReadOnly MassFlowRateUnits As New Dictionary(Of String, Double) From {{"lbm/sec", 1}, {"lbm/hr", 3600}, {"kg/sec", 0.45359237}, {"kg/hr", 1632.9325}}
    Friend ReadOnly LengthUnits As New Dictionary(Of String, Double) From {{"feet", 1}, {"inches", 12}, {"meters", 0.3048}, {"mm", 304.8}}
    Friend ReadOnly PressureDifferentialUnits As New Dictionary(Of String, Double) From {{"psid", 1}, {"kPa", 6.894757}, {"bar", 0.06894757}}

    Friend Sub Load_VolumetricFlowRate_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Call LoadUnits(Combo, VolumetricFlowRateUnits.Keys)
    End Sub

    Friend Sub Load_MassFlowRate_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Call LoadUnits(Combo, MassFlowRateUnits.Keys)
    End Sub

    Friend Sub Load_Length_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Call LoadUnits(Combo, LengthUnits.Keys)
    End Sub

    Friend Sub Load_PressureDifferential_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Call LoadUnits(Combo, PressureDifferentialUnits.Keys)
    End Sub

    ''' <summary>The factor that turns feet into these length units.</summary>
    Friend Function Convert_From_ft(ByVal Units As String) As Double
        Return LengthUnits(Units)
    End Function

    ''' <summary>The factor that turns psid into these pressure units.</summary>
    Friend Function Convert_From_psid(ByVal Units As String) As Double
        Return PressureDifferentialUnits(Units)
    End Function

    ''' <summary>The factor that turns head (feet) into pressure (psid) for the fluid in the pipe.</summary>
    Friend Function HtoPressure(ByVal PipeIndex As Integer) As Double
        Return SystemData.ProjectFluid(1).Density / 144
    End Function

    ''' <summary>Fills the unit list anew, each unit's value its place in the list, and selects the first unit.</summary>
    Private Sub LoadUnits(ByVal Combo As CommonGUI.AFTUnitComboBox, ByVal Units As IEnumerable(Of String))
        Combo.BindStart()
        Combo.Items.Clear()
        For Each Unit As String In Units
            Combo.AFTListAdd(Unit, Combo.Items.Count)
        Next
        Combo.BindEnd()
        Combo.SelectedIndex = 0
    End Sub

End Module
