Module Units_Mod

    Friend Sub Load_Time_Units(ByVal Combo As CommonGUI.AFTUnitComboBox)
        Combo.BindStart()
        For Each Unit As String In {"seconds", "minutes", "hours"}
            Combo.AFTListAdd(Unit, Combo.Items.Count)
        Next
        Combo.BindEnd()
    End Sub

End Module
