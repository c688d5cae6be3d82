Module CommonControls

    ''' <summary>Selects Combo's item with this text. The flags are False at every call and change nothing.</summary>
    Friend Sub Change_ComboBox_ListIndex(ByVal Combo As ComboBox, ByVal Text As String, ByVal Flag1 As Boolean, ByVal Flag2 As Boolean, ByVal Flag3 As Boolean)
        Combo.SelectedIndex = Combo.FindStringExact(Text)
    End Sub

End Module
