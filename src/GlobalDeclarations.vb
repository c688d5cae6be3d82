''' <summary>
''' Holds the shared state of the running program and the open model: edition limits, pipes,
''' junctions, component counts, fluid, scenarios and licence data. ModelFile.ClearModel resets the
''' model fields, and OpenNamedBuildFile refills them from a file. Pipes and junctions live in
''' arrays indexed by their own numbers, with slot 0 unused. JunctionCommon answers questions about
''' its pipes by scanning PipeObj.
''' </summary>
Module GlobalDeclarations

    'edition and version (set by SetVersionInfo)
    Friend DemoType As Integer
    Friend MaxAllowedPipes As Integer
    Friend ViewerVersion As Boolean
    Friend AcademicVersion As Boolean
    Friend ComplexityLevel As Integer
    Friend AppName As String = ""
    Friend AppNameVer As String = ""
    Friend AppVersion As String = ""
    Friend RENVEVIAAppName As String = ""
    Friend RENVEVIAAppNameVer As String = ""
    Friend ChempakVersionRequired As String = ""
    Friend AppRD As String = ""
    Friend EXE_Mode As Boolean

    'the open model
    Friend ProjectName As String = ""
    Friend ProjectPathName As String = ""
    Friend MaxPipeIndex As Integer
    Friend MaxJctIndex As Integer
    ''' <summary>
    ''' Index is the pipe number, so slot 0 stays Nothing and numbers missing from a model leave
    ''' Nothing slots between used ones.
    ''' </summary>
    Friend PipeObj() As PipeData = {Nothing}
    Friend JctObj() As JunctionCommon = {Nothing}
    ''' <summary>
    ''' 30 counters, indices 0 to 29, indexed by junction type, so a junction type must lie in that
    ''' range.
    ''' </summary>
    Friend NumberOfComponentTypes(29) As Integer 'junction count by type
    Friend SystemData As New SystemDataType
    Friend ScenarioMgr As New ScenarioManager
    Friend DisplayTextSpecByLayer As New Collection

    'licence
    Friend LicenseCodeComputerUser As String = ""
    Friend oShafer As New Shafer.LicenseClient
    Friend elDemoTransactionIDCurrent As Integer
    Friend elDemoTransactionIDCurrentDescription As String = ""

    Friend Enum pumpsumOutputEnum
        H_OP_Flow
        H_OP_MassFlow
    End Enum

    Friend Enum FlowTypeEnum
        TYPE_VOLFLOW
        TYPE_MASSFLOW
        TYPE_VELOCITY
    End Enum

    Friend Enum PressureTypeEnum
        TYPE_PRESSURE
        TYPE_HEAD
    End Enum

End Module

Friend Class PipeData
    Friend UpJct As Integer
    Friend DnJct As Integer
    Friend Wavespeed As Double
    Friend WavespeedUnits As String = ""
    Friend WavespeedSource As Integer
End Class

Friend Class JunctionCommon
    Friend JctIndex As Integer
    Friend JctType As Integer
    Friend JctName As String = ""
    Friend NumberOfPipes As Integer
    Friend JPump As New PumpData

    ''' <summary>The first pipe that ends at this junction, 0 if none.</summary>
    Friend Function GetUpstreamPipeIndex() As Integer
        ' Linear scan from pipe 1 that skips empty slots, so the lowest-numbered pipe ending here
        ' wins.
        For PIndex As Integer = 1 To MaxPipeIndex
            If PipeObj(PIndex) IsNot Nothing AndAlso PipeObj(PIndex).DnJct = JctIndex Then Return PIndex
        Next
        Return 0
    End Function

    Friend Function Clone() As JunctionCommon
        ' MemberwiseClone copies every field's reference, so JPump is replaced by JPump.Clone
        ' instead of the copied reference.
        Dim Copy As JunctionCommon = CType(Me.MemberwiseClone, JunctionCommon)
        Copy.JPump = JPump.Clone
        Return Copy
    End Function
End Class

Friend Class FluidData
    Friend FluidType As Integer
    Friend FluidName As String = ""
    Friend Density As Double 'lbm/ft3
End Class

Friend Class SystemDataType
    ''' <summary>
    ''' Slot 0 is unused; slot 1 holds the project fluid that the model file's FLUID record
    ''' replaces.
    ''' </summary>
    Friend ProjectFluid() As FluidData = {Nothing, New FluidData}
End Class

Friend Class ScenarioData
    Friend Name As String = ""
    Friend FullPath As String = ""
    Friend UsesAutomatedSizing As Boolean
End Class

Friend Class ScenarioManager
    Friend Scenario As New List(Of ScenarioData)
    Friend CurrentNumber As Integer
End Class
