Module CommonNumbers

    Friend Enum ValidationDataType
        Int
        DoubleFloat
    End Enum

    ''' <summary>True when Text parses as DataType and lies between Min and Max (each bound taken or not).</summary>
    Friend Function ValueOK(ByVal Text As String, ByVal Min As Double, ByVal MinInclusive As Boolean, ByVal Max As Double, ByVal MaxInclusive As Boolean, ByVal DataType As ValidationDataType) As Boolean
        Dim Value As Double
        Dim IntValue As Integer
        If DataType = ValidationDataType.Int Then
            If Not Integer.TryParse(Text, IntValue) Then Return False
            Value = IntValue
        ElseIf Not Double.TryParse(Text, Value) Then
            Return False
        End If
        Return If(MinInclusive, Value >= Min, Value > Min) AndAlso If(MaxInclusive, Value <= Max, Value < Max)
    End Function

    ''' <summary>A number, or a number's text read the same in every culture.</summary>
    Friend Function CDouble(ByVal Value As Object) As Double
        If TypeOf Value Is String Then Return Double.Parse(CStr(Value), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture)
        Return Convert.ToDouble(Value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Friend Function CSingle(ByVal Value As Object) As Single
        Return CSng(CDouble(Value))
    End Function

End Module
