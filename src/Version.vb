Option Explicit On
Option Strict On

Module Version

    'Colors for Show Data
    Friend Sub SetDemoColors()
    End Sub

    ''' <summary>
    ''' Returns True only for junction type numbers 1–14, 16–17, 19–25, 28 and 29. For example, 15,
    ''' 18, 26, 27, 0 and 30 all give False. The argument is only read, although it is passed ByRef.
    ''' </summary>
    Friend Function IsJctTypeValidForApp(ByRef JctType As Integer) As Boolean

        Select Case JctType
            Case 1 To 14, 16 To 17, 19 To 25, 28, 29
                IsJctTypeValidForApp = True
            Case Else
                IsJctTypeValidForApp = False
        End Select

    End Function

    Friend Sub SetupPSIM()
        'Not Used-scaffolding
    End Sub

    ''' <summary>
    ''' Puts the app into showcase mode and loads the showcase model. The existing model is cleared
    ''' before the working directory changes, and ProjectPathName is built from that directory, so
    ''' the order of steps matters.
    ''' </summary>
    Friend Sub SetupDemo()

        'determine if demo has items disabled
        If DemoType = 1 Then
            MaxAllowedPipes = 5
        End If

        'hide some menu items 7/16/2018
        HideDemoMenus()

        ' Turns off the show-all-objects toolbar button for the demo session.
        FORMMDI.tb_ShowAllObjs.Enabled = False

        '...get rid of existing model first...
        Call FORMMDI.MNU_FileNew()
        Call FORMWorkspace.DiagramWS.RENVEVIAClear()

        '...set demotype to demo showcase...
        DemoType = 4
        ' After the reset, DemoType 4 and a very large pipe limit apply, whatever the earlier
        ' DemoType 1 check set.
        MaxAllowedPipes = 99999

        '...set up the environment to go to the examples folder (at least in EXE mode)...
        Try
            ' Tries the Examples subfolder of the install folder first. If that fails, the outer
            ' Catch falls back to the install folder itself. If both fail, the previous current
            ' directory is kept.
            System.Environment.CurrentDirectory = My.Application.Info.DirectoryPath & "\Examples"
        Catch
            Try
                System.Environment.CurrentDirectory = My.Application.Info.DirectoryPath
            Catch ex As Exception
                'Keep calm and carry on. Non dev or fatal error if
                'DirectoryPath is can't be determined
            End Try
        End Try

        '...set the project name early on...
        '...it should kick-start populating the drop-down list of files in the DB Browse form...
        ProjectName = "US - RENVEVIA Impulse Demo Showcase.imp"
        ' Depends on the directory chosen above, so the showcase file is looked for in Examples
        ' when that folder exists.
        ProjectPathName = System.Environment.CurrentDirectory & "\" & ProjectName

        '...let's show that form now...
        If FileExists(ProjectPathName) = False Then
            Dim Msg As String = "Cannot find the Demo Showcase model:" & vbNewLine & vbNewLine & ProjectPathName
            Msg &= vbNewLine & vbNewLine & "You can open one of the Example or Verification model using File->Open"
            Call ShowMessage(Msg, MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
            Exit Sub
        Else
            'clear the Display Text specs just in case...
            Call DisplayTextSpecByLayer.Clear()

            'now open the model...
            Call OpenNamedBuildFile()
        End If
    End Sub

    ''' <summary>
    ''' Builds the text for VersionType 0–9 from the local pieces and the globals set by
    ''' SetVersionInfo. Any other value, including a negative one, returns an empty string.
    ''' </summary>
    Friend Function GetAppVersionString(ByRef VersionType As Integer) As String
        'Returns the string for the menu Help-About
        'VersionType 0 = Menu Title
        '            1 = Version
        '            2 = Build Number with Date Compile
        '            3 = Version and Build Number
        '            4 = Version and RD Number
        '            5 = App Name
        '            6 = App Name and Version number
        '            7 = Version number
        '            8 Major.Minor.Build
        '            9  (RD#) Version #
        'update to top subroutine comments as well

        Dim ReturnString As String = ""
        Dim VersionBasic1 As String = "Version 10 Demo"
        Dim RevString As String = ""
        Dim BuildString As String = ""
        Dim DemoTypeString As String = ""

        ' For the menu title, the edition suffix is cut off the app name before the version text
        ' is added. For DemoType other than 0, the last 5 characters are dropped. That is the
        ' length of " Demo", which SetVersionInfo appends, so a name ending "Impulse Demo" becomes
        ' "…Impulse Version 10 Demo".
        If VersionType = 0 Then

            'Menu Form
            If ViewerVersion Then
                ' This removes the last 7 characters of RENVEVIAAppName, which is the length of "
                ' Viewer" as set in SetVersionInfo.
                ReturnString = RENVEVIAAppName.Substring(0, RENVEVIAAppName.Length - 7).Trim & " " & VersionBasic1
            Else
                If DemoType = 0 Then
                    ReturnString = RENVEVIAAppName & " " & VersionBasic1
                Else
                    ReturnString = RENVEVIAAppName.Substring(0, RENVEVIAAppName.Length - 5) & " " & VersionBasic1
                End If
            End If

            ' Each optional suffix is appended with a leading space only when it is non-empty, so
            ' empty pieces add no stray spaces.
            If Not String.IsNullOrEmpty(DemoTypeString) Then
                ReturnString &= " " & DemoTypeString
            End If

            If Not String.IsNullOrEmpty(BuildString) Then
                ReturnString &= " " & BuildString
            End If

            If Not String.IsNullOrEmpty(RevString) Then
                ReturnString &= " " & RevString
            End If

        ElseIf VersionType = 1 Then
            'just version + DemoType
            ReturnString = VersionBasic1
            If Not String.IsNullOrEmpty(DemoTypeString) Then
                ReturnString &= " " & DemoTypeString
            End If
            ' Trim is needed here because the pieces may be empty.
            ReturnString = ReturnString.Trim
        ElseIf VersionType = 2 Then
            'just build
            ReturnString = BuildString
        ElseIf VersionType = 3 Then
            'Version + build
            ReturnString = VersionBasic1
            If Not String.IsNullOrEmpty(BuildString) Then
                ReturnString &= " " & BuildString
            End If
        ElseIf VersionType = 4 Then
            'version + rev date
            If RevString.Length > 0 Then
                ' RevString is added only when it exists. The Trim below removes the leading space
                ' left when BuildString is empty.
                ReturnString = BuildString & " " & RevString
            Else
                ReturnString = BuildString
            End If
            ReturnString = ReturnString.Trim
        ElseIf VersionType = 5 Then
            'App name
            ReturnString = "RENVEVIA " & AppName
        ElseIf VersionType = 6 Then
            'App Name and Version
            ReturnString = "RENVEVIA " & AppNameVer
        ElseIf VersionType = 7 Then
            'Just Version number
            Dim Loc As Integer = VersionBasic1.IndexOf(" ")
            ' Loc is the index of the first space in VersionBasic1, which is 7 for "Version 10
            ' Demo", so RightX is asked for the text after "Version".
            ReturnString = RightX(VersionBasic1, Loc + 1).Trim
        ElseIf VersionType = 8 Then
            'Major and Minor Version Numbers (normally program assemblies with this format)
            ReturnString = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        ElseIf VersionType = 9 Then
            'Build number and version
            If RevString.Length > 0 Then
                ' Same as case 4, but any parentheses in BuildString are removed first.
                ReturnString = BuildString.Replace("(", "").Replace(")", "") & " " & RevString
            Else
                ReturnString = BuildString.Replace("(", "").Replace(")", "")
            End If
            ReturnString = ReturnString.Trim
        Else
            ReturnString = ""
        End If

        GetAppVersionString = ReturnString

    End Function

    ''' <summary>
    ''' Returns True only when DemoType is 1 and the model matches one of two fixed layouts for
    ''' water as fluid type 1. NumberOfComponentTypes is indexed by the same type numbers that the
    ''' loops compare with JctType.
    ''' </summary>
    Friend Function DemoOption1Valid() As Boolean
        'Checks if model is valid for demo option 1
        'need 8 pipes, 8 junctions
        'need 2 dbl suc/dischg jctns
        'need 1 suction tank
        'need 3- 2 pipe, 1 1 3 pipe, and 1 4 pipe junctions
        'Need water and open system

        DemoOption1Valid = False
        If DemoType <> 1 Then  'Demo Option 1
            Exit Function
        End If

        ' Records which layout matched: 1 for the eight-pipe layout and 2 for the older four-pipe
        ' layout. Only a value above zero matters for the result.
        Dim Option1OK As Integer = 0
        Dim twoPipeTees As Integer = 0
        Dim threePipeTees As Integer = 0
        Dim fourPipeTees As Integer = 0

        'dims:
        Dim JIndex As Integer

        'Option 1 changes/condition #3 
        If MaxPipeIndex = 8 And MaxJctIndex = 8 And
            NumberOfComponentTypes(2) = 2 And
            NumberOfComponentTypes(24) = 1 And
            NumberOfComponentTypes(8) = 2 And
            NumberOfComponentTypes(1) = 3 And
             SystemData.ProjectFluid(1).FluidType = 1 And
            SystemData.ProjectFluid(1).FluidName = "Water (liquid)" Then
            'junctions
            For JIndex = 1 To MaxJctIndex
                With JctObj(JIndex)
                    Select Case .JctType
                        Case 2, 8, 21
                            ' Any single junction with the wrong pipe count ends the check at once
                            ' and returns False.
                            If .NumberOfPipes <> 1 Then Exit Function
                        Case 24
                            If .NumberOfPipes <> 3 Then Exit Function
                        Case 1
                            If .NumberOfPipes = 2 Then
                                twoPipeTees += 1
                            ElseIf .NumberOfPipes = 3 Then
                                threePipeTees += 1
                            ElseIf .NumberOfPipes = 4 Then
                                fourPipeTees += 1
                            End If
                    End Select
                End With
            Next JIndex
            ' All three tee counts must be exactly one. For example, two 3-pipe type 1 junctions
            ' fail here even if every count above matched.
            If twoPipeTees <> 1 Then Exit Function
            If threePipeTees <> 1 Then Exit Function
            If fourPipeTees <> 1 Then Exit Function
            Option1OK = 1

        ElseIf MaxPipeIndex = 4 And MaxJctIndex = 5 And
            NumberOfComponentTypes(2) = 3 And
            NumberOfComponentTypes(8) = 1 And
            NumberOfComponentTypes(1) = 1 And
             SystemData.ProjectFluid(1).FluidType = 1 And
            SystemData.ProjectFluid(1).FluidName = "Water (liquid)" Then 'old Demo Option 1
            'junctions
            For JIndex = 1 To MaxJctIndex
                With JctObj(JIndex)
                    Select Case .JctType
                        Case 2
                            If .NumberOfPipes <> 1 Then Exit Function
                        Case 8
                            If .NumberOfPipes <> 2 Then Exit Function
                        Case 1
                            If .NumberOfPipes = 3 Then
                                threePipeTees += 1
                            End If
                    End Select
                End With
            Next JIndex
            If threePipeTees <> 1 Then Exit Function
            Option1OK = 2
        End If

        If Option1OK > 0 Then
            DemoOption1Valid = True
        Else
            DemoOption1Valid = False
        End If

    End Function

    ''' <summary>
    ''' Returns True only if every pipe takes its wave speed from source 0, uses units spelled
    ''' exactly "feet/sec", and lies within 2249.9 to 2250.1. A model with no pipes passes, because
    ''' the loop does not run.
    ''' </summary>
    Friend Function DemoOption2Valid() As Boolean
        'Checks if model is valid for demo option 2-
        'All pipe Wave speeds are 2250 fps

        DemoOption2Valid = False

        'dims:
        Dim PipeIndex As Integer

        For PipeIndex = 1 To MaxPipeIndex
            With PipeObj(PipeIndex)
                'added .wavespeedsource not equtal to WS reference here
                If .WavespeedSource <> 0 Then
                    Exit Function
                End If
                If .WavespeedUnits <> "feet/sec" Then
                    Exit Function
                End If
                ' The ±0.1 window allows for floating-point rounding. For example, 2250.05 passes
                ' and 2250.2 fails.
                If .Wavespeed < 2249.9 Or .Wavespeed > 2250.1 Then
                    Exit Function
                End If
            End With
        Next PipeIndex

        DemoOption2Valid = True

    End Function

    Friend Function GetCopyrightInfo(Optional ByVal ShowFullInfo As Boolean = False) As String
        'This routine returns the copyright statement that should be displayed to the user

        Dim Info As String

        Info = "Copyright © 1994-2024" & vbNewLine &
            "BrimeRia Corporation."

        'appears on main menu form as well
        If IsAutomatedSizingUsedAny() Then
            Info &= vbNewLine & "Powered by IntelliFlow® technology."
        End If

        If ShowFullInfo Then
            Info &= vbNewLine & " -- Portions Copyright © Microsoft Corporation."
            Info &= vbNewLine & " -- Portions Copyright © Madison Technical Software."
            Info &= vbNewLine & " -- Chempak is a trademark of Madison Technical Software."
            Info &= vbNewLine & " -- NIST REFPROP Copyright © U.S. Secretary of Commerce."
            ' The extra third-party line for automated sizing is added only when that feature is
            ' in use, as with the short-form line above.
            If IsAutomatedSizingUsedAny() Then
                Info &= vbNewLine & " -- Portions Copyright © Vanderplaats Research && Development, Inc."
            End If
        End If

        Info &= vbNewLine & "All Rights Reserved."

        If ShowFullInfo = False Then
            Info &= vbNewLine & "See Help/About for additional details."
        End If

        'RETURN Info
        GetCopyrightInfo = Info

    End Function

    ''' <summary>
    ''' Returns a fixed licence warning paragraph, built by concatenating sentence parts that each
    ''' begin with a space.
    ''' </summary>
    Friend Function GetWarningText() As String
        'this is text that has been abstracted from CR 37876

        Dim Warning As String

        Warning = "Warning:  This product is licensed to you pursuant to the terms of the Applied"
        Warning &= " Flow Technology license agreement included with the original software,"
        Warning &= " and is protected by copyright law and"
        Warning &= " international treaties. Unauthorized reproduction or distribution"
        Warning &= " may result in severe civil and criminal penalties, and will be"
        Warning &= " prosecuted to the maximum extent possible under the law."

        'RETURN Warning
        Return Warning

    End Function

    ''' <summary>
    ''' Sets the shared name and version globals. Both ViewerVersion and AcademicVersion are set
    ''' False just before they are tested, so DemoString stays " Demo". The app names therefore end
    ''' in " Demo", which GetAppVersionString's 5-character trim relies on.
    ''' </summary>
    Friend Sub SetVersionInfo()
        'sets the version info/AppName/etc. as const/module level variables
        ViewerVersion = False

        Dim DemoString As String = " Demo"

        AcademicVersion = False

        ComplexityLevel = 0 'default 1/21/2019

        If ViewerVersion Then
            DemoString = " Viewer"
        End If

        If AcademicVersion Then
            DemoString = " Student"
        End If

        AppName = "Impulse"
        AppNameVer = "Impulse 10"
        AppVersion = "09100111" 'use this in file header as well (case 105)
        RENVEVIAAppName = "RENVEVIA " & AppName & DemoString
        RENVEVIAAppNameVer = "RENVEVIA " & AppNameVer & DemoString
        ' Starts in showcase mode with a five-pipe cap. SetupDemo raises the cap when it loads the
        ' showcase.
        DemoType = 4
        MaxAllowedPipes = 5
        'notes:
        'C:\Ar\Common\AppResources.vb
        'shows up on menu form

        ChempakVersionRequired = "1.4" 'added along with SetVersionInfo 7/27/2012
        ' AppRD is the run date as an eight-digit yyyyMMdd string, so it changes every day the
        ' program is started.
        AppRD = Format(Today, "yyyyMMdd")

    End Sub

    ''' <summary>
    ''' Always returns -1, which by its own header means the model cannot be run.
    ''' </summary>
    Friend Function ConfirmDemoForm() As Integer
        'Returns 0 if model is okay
        '-1 if model cannot be run
        Return -1

    End Function

    ''' <summary>
    ''' Shows the support form modally and disposes it once the dialog closes.
    ''' </summary>
    Public Sub ShowSupportForm()
        Dim SForm As Support_Form

        SForm = New Support_Form()
        SForm.ShowDialog()
        SForm.Dispose()

    End Sub

    ''' <summary>
    ''' Ends the previous demo feature transaction, if any, and starts a new one named after the
    ''' model and the current scenario. The model part is the upper-cased project name with the "US
    ''' - " or "METRIC - " prefix removed. With neither prefix, ModName stays empty and the name
    ''' starts with "-".
    ''' </summary>
    Friend Sub SetDemoModulesByScenario()

        Dim ModName As String = ""
        If ToUpperRENVEVIA(ProjectName).StartsWith("US - ") Then
            ModName = ToUpperRENVEVIA(ProjectName).Replace("US - ", "")
        ElseIf ToUpperRENVEVIA(ProjectName).StartsWith("METRIC - ") Then
            ModName = ToUpperRENVEVIA(ProjectName).Replace("METRIC - ", "")
        End If
        ' Only a positive transaction ID is treated as open. The same ID and description variables
        ' are passed to FeatureStartAndStop below, so the next call's FeatureEnd uses whatever
        ' they then hold.
        If elDemoTransactionIDCurrent > 0 Then
            oShafer.FeatureEnd(LicenseCodeComputerUser, elDemoTransactionIDCurrentDescription, elDemoTransactionIDCurrent)
        End If
        FeatureStartAndStop("DEMO", ModName & "-" & ToUpperRENVEVIA(ScenarioMgr.Scenario(ScenarioMgr.CurrentNumber).Name), Nothing, True, elDemoTransactionIDCurrent, elDemoTransactionIDCurrentDescription)
    End Sub

    ''' <summary>
    ''' Internally, Result -1 means reject and 0 means accept. At the end this is turned into the
    ''' documented return value: 0 for a rejected file, with a message shown, and -1 for an accepted
    ''' one.
    ''' </summary>
    Friend Function CheckDemoOK(Optional ByVal CheckFileNameOnly As Boolean = False) As Integer
        'Check to see if file being loaded is ok for demos:
        'Return 0 if file is not ok for the demo, otherwise -1

        If EXE_Mode Then On Error Resume Next

        Dim ModuleDate As String = CStr(#11/8/2023#)

        Dim FileDateString As String
        Dim PntDist As Single

        Dim PipesNeeded As Integer
        Dim JunctionsNeeded As Integer

        Dim FileName As String = "ImpVerify"
        Dim MaxPartNum As Integer = 22 'change this with every release, and save as ImpxDemo.  Should match the Verification files maximum part number

        ' PubVersionNum picks which part-number table in the ElseIf chain below applies. With its
        ' value 9, only the PubVersionNum = 9 table sets the counts.
        Dim PubVersionNum As Integer = 9 'Change this with every released version

        Dim DemoString As String
        Dim Result As Integer

        DemoString = "You may only run one of the Example files in the demo version. This Example file has been modified."
        Result = -1

        Dim FlgVerify As Boolean = False
        'count length of ImpVerify in name (9)
        Dim NameLength As Integer = FileName.Length

        ' A name starting with "ImpVerify", in any case, is treated as a verification file. Other
        ' names take the example branch.
        If ToUpperRENVEVIA(ProjectName.Substring(0, NameLength)) = ToUpperRENVEVIA(FileName) Then
            FlgVerify = True
        End If


        If FlgVerify = True Then
            DemoString = "You may only run one of the Verification files in Demo Option 3. This Verification file has been modified."
            Result = 0

            Dim Temp As String = ToUpperRENVEVIA(ProjectName)
            Dim PartNumber As Integer

            ' Reads a one- or two-digit part number after "ImpVerify". For "ImpVerify7.imp", the
            ' character at index 10 is ".", so the single digit "7" is used. For "ImpVerify12.imp"
            ' it is "2", so "12" is read.
            If ProjectName.Substring(NameLength + 1, 1) = "." Then
                PartNumber = CInt(Val(ProjectName.Substring(NameLength, 1)))
            Else
                PartNumber = CInt(Val(ProjectName.Substring(NameLength, 2)))
            End If

            If PubVersionNum = 11 Then
                'verification files part numbers changed 04/07/2022
                Select Case PartNumber
                    Case 1, 3
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                    Case 2
                        PipesNeeded = 2
                        JunctionsNeeded = 3
                    Case 4
                        PipesNeeded = 4
                        JunctionsNeeded = 5
                End Select
            ElseIf PubVersionNum = 1 Then
                '6/24/2020 - Updated for the From Scratch models
                Select Case PartNumber
                    ' These parts set negative counts, so the count check is skipped. Result -1
                    ' with an empty message is used for them.
                    Case 77, 78, 79, 80
                        'not on web
                        PipesNeeded = -9999
                        JunctionsNeeded = -9999
                        Result = -1
                        DemoString = ""
                    Case 4, 5, 6, 7, 19, 20, 21, 24, 25, 27, 28, 29, 30, 31, 34, 39, 49, 50, 51, 56, 57, 70, 71, 75
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                    Case 43, 48, 54
                        PipesNeeded = 2
                        JunctionsNeeded = 2
                    Case 3, 17, 18, 22, 37, 40, 42, 55, 72, 73, 74
                        PipesNeeded = 2
                        JunctionsNeeded = 3
                    Case 23
                        PipesNeeded = 4
                        JunctionsNeeded = 6
                    Case 45
                        PipesNeeded = 2
                        JunctionsNeeded = 4
                    Case 1, 9, 12, 13, 14, 15, 16, 35, 44
                        PipesNeeded = 3
                        JunctionsNeeded = 4
                    Case 76
                        PipesNeeded = 3
                        JunctionsNeeded = 6
                    Case 8, 32, 38, 53
                        PipesNeeded = 4
                        JunctionsNeeded = 5
                    Case 10
                        PipesNeeded = 6
                        JunctionsNeeded = 5
                    Case 41
                        PipesNeeded = 5
                        JunctionsNeeded = 6
                    Case 36, 47
                        PipesNeeded = 6
                        JunctionsNeeded = 7
                    Case 11
                        PipesNeeded = 8
                        JunctionsNeeded = 7
                    Case 46
                        PipesNeeded = 7
                        JunctionsNeeded = 8
                    Case 59
                        PipesNeeded = 10
                        JunctionsNeeded = 10
                    Case 63
                        PipesNeeded = 8
                        JunctionsNeeded = 8
                    Case 60
                        PipesNeeded = 9
                        JunctionsNeeded = 8
                    Case 58
                        PipesNeeded = 6
                        JunctionsNeeded = 9
                    Case 26
                        PipesNeeded = 8
                        JunctionsNeeded = 9
                    Case 64
                        PipesNeeded = 10
                        JunctionsNeeded = 9
                    Case 52
                        PipesNeeded = 9
                        JunctionsNeeded = 10
                    Case 65
                        PipesNeeded = 12
                        JunctionsNeeded = 10
                    Case 33
                        PipesNeeded = 10
                        JunctionsNeeded = 11
                    Case 2
                        PipesNeeded = 11
                        JunctionsNeeded = 12
                    Case 61
                        PipesNeeded = 17
                        JunctionsNeeded = 12
                    Case 66
                        PipesNeeded = 16
                        JunctionsNeeded = 14
                    Case 67
                        PipesNeeded = 31
                        JunctionsNeeded = 21
                    Case 62
                        PipesNeeded = 48
                        JunctionsNeeded = 32
                    Case 69
                        PipesNeeded = 70
                        JunctionsNeeded = 40
                    Case 68
                        PipesNeeded = 68
                        JunctionsNeeded = 44
                    Case Else
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                End Select
            ElseIf PubVersionNum = 9 Then
                ' Maps each part number to the exact pipe and junction counts its file holds. Case
                ' Else gives 0 and 0, which are not negative, so an unlisted part passes only if
                ' the model has no pipes and no junctions.
                Select Case PartNumber
                    Case 1, 4, 5, 6, 7, 8, 9, 10, 16, 19
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                    Case 2, 20, 22
                        PipesNeeded = 2
                        JunctionsNeeded = 4
                    Case 3, 13, 14, 18
                        PipesNeeded = 2
                        JunctionsNeeded = 3
                    Case 11, 12
                        PipesNeeded = 8
                        JunctionsNeeded = 8
                    Case 15
                        PipesNeeded = 6
                        JunctionsNeeded = 7
                    Case 17
                        PipesNeeded = 3
                        JunctionsNeeded = 4
                    Case 21
                        PipesNeeded = 7
                        JunctionsNeeded = 8
                    Case Else
                        PipesNeeded = 0
                        JunctionsNeeded = 0
                End Select
            ElseIf PubVersionNum = 6 Then
                Select Case PartNumber
                    Case 1, 2, 3, 4, 6, 7, 9, 10, 11, 12, 14, 15, 16, 17, 18, 19, 20, 21
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                    Case 5
                        PipesNeeded = 3
                        JunctionsNeeded = 6
                    Case 8
                        PipesNeeded = 2
                        JunctionsNeeded = 3
                    Case 13
                        PipesNeeded = 2
                        JunctionsNeeded = 4
                    Case Else
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                End Select

    ElseIf PubVersionNum = 16 Then
                Select Case PartNumber
                    Case 1, 3
                        PipesNeeded = 1
                        JunctionsNeeded = 2
                    Case 2
                        PipesNeeded = 2
                        JunctionsNeeded = 3
                    Case 4
                        PipesNeeded = 4
                        JunctionsNeeded = 5
                End Select
            End If

            'now that we know how many pipes and junctions, let's check file date
            FileDateString = CStr(FileDateTime(ProjectPathName))

            ' DateDiff counts the days from the file's last-write date to ModuleDate. A file saved
            ' on ModuleDate gives 0, one saved the day before gives 1, and one saved a day after
            ' gives -1.
            PntDist = DateDiff("d", FileDateString, ModuleDate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
            If EXE_Mode = False Then
                ' Outside EXE mode the distance is forced to 0, so the date check always passes
                ' there.
                PntDist = 0
            End If

            ' Only files dated ModuleDate or the day before are accepted. Any other date means the
            ' file was re-saved and is rejected.
            If (PntDist < 0 Or PntDist > 1) Then
                Result = -1
                GoTo BAILOUT1
            End If
            ' Rejects a part number below 1, for example when the characters after "ImpVerify" are
            ' not digits and Val gives 0.
            If PartNumber < 1 Then
                Result = -1
                GoTo BAILOUT1
            End If
            '7/5/2022 - Added JunctionsNeeded to account for From Scratch Models
            If PipesNeeded < 0 And JunctionsNeeded < 0 Then
                GoTo BAILOUT1
            End If
            If FlgVerify Then     '06/20/2012 entire verify check is said to have been revised
                ' The model must match both counts exactly. For example, part 15 needs 6 pipes and
                ' 7 junctions, so adding a single pipe makes it fail.
                If MaxPipeIndex <> PipesNeeded Or MaxJctIndex <> JunctionsNeeded Then
                    Result = -1
                    GoTo BAILOUT1
                End If
            Else
                Result = -1
                GoTo BAILOUT1
            End If

        Else
            DemoString = "You may only run one of the Example files in the demo version. This Example file has been modified."
            Result = 0
            Dim Temp As String = ""

            ' With neither prefix, Temp stays empty and matches no Case, so FlgVerify stays False
            ' and the file is rejected at BAILOUT1.
            If ToUpperRENVEVIA(ProjectName).StartsWith("US - ") Then
                Temp = ToUpperRENVEVIA(ProjectName).Replace("US - ", "")
            ElseIf ToUpperRENVEVIA(ProjectName).StartsWith("METRIC - ") Then
                Temp = ToUpperRENVEVIA(ProjectName).Replace("METRIC - ", "")
            End If

            ' Each known example name sets FlgVerify and the exact counts its shipped file holds.
            ' For example, "US - Check Valve Modeling.imp" becomes "CHECK VALVE MODELING.IMP",
            ' which needs 3 pipes and 4 junctions.
            Select Case ToUpperRENVEVIA(Temp)
                'Verification CR# 48296
                'Valves
                Case "AMMONIA TRANSFER WITH CAVITATION.IMP"
                    FlgVerify = True
                    PipesNeeded = 3
                    JunctionsNeeded = 4

                Case "CHECK VALVE MODELING.IMP"
                    FlgVerify = True
                    PipesNeeded = 3
                    JunctionsNeeded = 4

                Case "POSITIVE DISPLACEMENT PUMP.IMP"
                    FlgVerify = True
                    PipesNeeded = 5
                    JunctionsNeeded = 6

                Case "POSITIVE DISPLACEMENT PULSATION STUDY - PFA.IMP"
                    FlgVerify = True
                    PipesNeeded = 9
                    JunctionsNeeded = 10

                Case "PUMP STARTUP WITH EVENT TRANSIENT.IMP"
                    FlgVerify = True
                    PipesNeeded = 11
                    JunctionsNeeded = 11

                Case "PUMP TRIP WITH ACCUMULATOR.IMP"
                    FlgVerify = True
                    PipesNeeded = 3
                    JunctionsNeeded = 4

                Case "PUMP TRIP WITH FOUR QUADRANT MODELING.IMP"
                    FlgVerify = True
                    PipesNeeded = 13
                    JunctionsNeeded = 13

                Case "PUMP TRIP WITH CHECK VALVE.IMP"
                    FlgVerify = True
                    PipesNeeded = 2
                    JunctionsNeeded = 3

                Case "PUMP WITH VARIABLE SPEED FLOW CONTROL.IMP"
                    FlgVerify = True
                    PipesNeeded = 9
                    JunctionsNeeded = 8

                Case "RELIEF VALVE MODELING.IMP"
                    FlgVerify = True
                    ' This example's counts depend on the active scenario's full path. The base
                    ' scenario and its no-relief-valve child have a pipe removed, so they expect 4
                    ' and 5 rather than 6 and 7.
                    Select Case ToUpperRENVEVIA(ScenarioMgr.Scenario(ScenarioMgr.CurrentNumber).FullPath)
                        Case "BASE SCENARIO", "BASE SCENARIO/NO RELIEF VALVE" '7/29/2020-handle BaseSeanrio/No Relief Valve scenario differently (pipe removed)
                            PipesNeeded = 4
                            JunctionsNeeded = 5
                        Case Else
                            PipesNeeded = 6
                            JunctionsNeeded = 7
                    End Select

                Case "PIPE SIZING FOR SAND TRANSFER - SSL.IMP"
                    FlgVerify = True
                    PipesNeeded = 8
                    JunctionsNeeded = 9

                Case "SELECTING A PUMP FOUR QUADRANT CURVE - INITIAL.IMP"
                    FlgVerify = True
                    PipesNeeded = 9
                    JunctionsNeeded = 10

                'These follow a new naming convention
                Case "SELECTING A PUMP FOUR QUADRANT CURVE - FINAL.IMP"
                    FlgVerify = True
                    PipesNeeded = 9
                    JunctionsNeeded = 10

                Case "TANK FARM WITH INFINITE PIPES.IMP"
                    FlgVerify = True
                    PipesNeeded = 5
                    JunctionsNeeded = 6

                Case "PIPE FORCES FROM VALVE CLOSURE - INITIAL.IMP"
                    FlgVerify = True
                    PipesNeeded = 5
                    JunctionsNeeded = 6
                Case "PIPE FORCES FROM VALVE CLOSURE - FINAL.IMP"    'New naming convention
                    FlgVerify = True
                    PipesNeeded = 5
                    JunctionsNeeded = 6

                Case "BEGINNER - VALVE CLOSURE.IMP"
                    FlgVerify = True
                    PipesNeeded = 4
                    JunctionsNeeded = 5
            End Select

            'now that we know how many pipes and junctions, let's check file date
            FileDateString = CStr(FileDateTime(ProjectPathName))

            PntDist = DateDiff("d", FileDateString, ModuleDate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
            If EXE_Mode = False Then
                PntDist = 0
            End If

            ' When only the name is checked, both counts are made negative so the count comparison
            ' is skipped. The date check below still applies.
            If CheckFileNameOnly Then 'not needed for Open File dialog--handled elsewhere
                PipesNeeded = -9999
                JunctionsNeeded = -9999
            End If

            If (PntDist < 0 Or PntDist > 1) Then
                Result = -1
                GoTo BAILOUT1
            End If

            If PipesNeeded < 0 And JunctionsNeeded < 0 Then
                GoTo BAILOUT1
            End If

            If FlgVerify Then
                If MaxPipeIndex <> PipesNeeded Or MaxJctIndex <> JunctionsNeeded Then
                    Result = -1
                    GoTo BAILOUT1
                End If
            Else
                Result = -1
                GoTo BAILOUT1
            End If

        End If

BAILOUT1:
        ' Any file that reaches this point without being recognised is rejected. The message
        ' depends on whether it is being opened or run.
        If FlgVerify = False Then
            If CheckFileNameOnly = True Then
                DemoString = "You may only open one of the Example or Verification files in demo version."
            Else
                DemoString = "You may only run one of the Example or Verification files in demo version."
            End If
            Result = -1
        End If

        'Pressure Flow Analysis Example - not available in Demo Application
        If IsPFAExample(System.IO.Path.GetFileName(ProjectPathName)) Then
            DemoString = GetPFAMessage()
            Result = -1
        End If

        ' Converts the internal Result to the documented return value. A message box is shown only
        ' for a rejection.
        If Result = -1 Then '2/15/2016
            CheckDemoOK = 0
            Call ShowMessage(DemoString, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Nothing)
        Else
            CheckDemoOK = -1
        End If

    End Function

    ''' <summary>
    ''' Shows the PFA message as a warning dialog, reusing the same text that CheckDemoOK shows.
    ''' </summary>
    Friend Sub ShowPFAPopUp()
        Dim Msg As String = GetPFAMessage()
        Call ShowMessage(Msg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Nothing)
    End Sub

    Friend Function GetPFAMessage() As String
        Return "Using the Pulsation Frequency Analysis Add-on Module (PFA) is beyond the scope of this demo." & System.Environment.NewLine & System.Environment.NewLine & "Please contact RENVEVIA or an RENVEVIA Channel Partner (see https://www.renvevia.com) for an evaluation license and documentation."
    End Function

    ''' <summary>
    ''' Strips a "US - " or "METRIC - " prefix, otherwise compares the whole upper-cased name. Only
    ''' the positive displacement PFA study file returns True.
    ''' </summary>
    Friend Function IsPFAExample(ByVal ProjectFileNameIn As String) As Boolean
        Dim Temp As String = ""
        If ToUpperRENVEVIA(ProjectFileNameIn).StartsWith("US - ") Then
            Temp = ToUpperRENVEVIA(ProjectFileNameIn).Replace("US - ", "")
        ElseIf ToUpperRENVEVIA(ProjectFileNameIn).StartsWith("METRIC - ") Then
            Temp = ToUpperRENVEVIA(ProjectFileNameIn).Replace("METRIC - ", "")
        Else
            Temp = ToUpperRENVEVIA(ProjectFileNameIn)
        End If
        Select Case Temp
            Case "POSITIVE DISPLACEMENT PULSATION STUDY - PFA.IMP"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Shows the database contents form modally with a wait cursor, then disposes it.
    ''' </summary>
    Friend Sub DBReview()
        'shows the Database Contents form and loads up the combobox (pick and show) with the values
        '(however not doing them here, so the DBViewer hasn't been populated yet)

        Cursor.Current = Cursors.WaitCursor
        Dim DBReviewForm As New DBShowContent_Form
        DBReviewForm.ShowDialog()
        DBReviewForm.Dispose()

    End Sub

    Friend Function GetRand(ByVal Max As Integer) As Integer
        'returns a random number between 1 and Max, I think
        ' Rnd returns values from 0 up to but not including 1, so this gives 1 to Max. With Max 6,
        ' Rnd 0 gives 1 and Rnd 0.999 gives Int(6.994) = 6. A Max of 0 always gives 1.
        Return CInt(Int(Max * Rnd() + 1))

    End Function

    ''' <summary>
    ''' Hides the ordering and change-demo-option items on the menus form.
    ''' </summary>
    Private Sub HideDemoMenus()
        FORMMenus.tb_Help_HowtoOrder.Visible = False
        FORMMenus.tb_Help_ChangeDemoOption.Visible = False

    End Sub

    ''' <summary>
    ''' Fills the file name and description labels and enables Show and Print before the form opens,
    ''' so the chosen database is ready to view. The form is disposed after it closes.
    ''' </summary>
    Public Sub ShowDBFromCnnct(ByVal FileDescr As String)
        Cursor.Current = Cursors.WaitCursor
        Dim DBShowForm As New DBShowContent_Form
        DBShowForm.LBL_DBFileName.Text = DBCustom_Mod.GetDBFileName(FileDescr)
        DBShowForm.LBL_DBName.Text = FileDescr
        DBShowForm.BTN_Show.Enabled = True
        DBShowForm.BTN_Print.Enabled = True
        DBShowForm.ShowDialog()
        DBShowForm.Dispose()

    End Sub

    Public Sub ShowOrderForm()
        ' In EXE mode, a failure to launch the ordering page is passed over without an error.
        If EXE_Mode Then On Error Resume Next

        'Displaying Order Form Code
        Dim HtmlFile As String = "https://www.renvevia.com/products/ordering"

        LaunchApp(HtmlFile, 1, False, "")

    End Sub

    Private Sub StudMsg()

        ' Restores the normal cursor first, so the message does not appear over a wait cursor.
        Cursor.Current = Cursors.Default
        Dim Msg As String = "This operation cannot be performed with the Student Version of " & RENVEVIAAppName & "."
        Call ShowMessage(Msg, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
    End Sub

    Friend Sub CostDBCreate()
        'Not Used-Scaffolding

    End Sub

    Friend Sub DBManager()
        'Not used-Scaffolding

    End Sub
    ''' <summary>
    ''' Fills StringArray with the keyboard help lines, using NumArray as the running index. Blank
    ''' strings separate the groups. New lines must keep the count within 100, the size reserved up
    ''' front.
    ''' </summary>
    Friend Sub BuildKeyboardString(ByRef StringArray() As String, ByRef NumArray As Integer)

        'description: This routine builds the arrays used on the Keyboard Help form
        'in:  StringArray(), NumArray as intergers.
        'out: they are appropriately dimmed and filled

        NumArray = 0
        ReDim StringArray(100)

        Incr(NumArray) : StringArray(NumArray) = "Selection  - Default Mode (No Tool)"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "CTRL key - If items are not selected - will add items to existing selection."
        Incr(NumArray) : StringArray(NumArray) = vbTab & "CTRL key - If items are selected - will remove items from existing selection."
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT key - Always adds items to existing selection"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "Drag Left to Right - Selects all objects completely inside the box"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "Drag Right to Left - Selects all objects completely or partially inside the box"
        Incr(NumArray) : StringArray(NumArray) = ""
        Incr(NumArray) : StringArray(NumArray) = "Pipe Drawing Tool"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "Double-clicking tool - Tool remains active"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT key (with orthogonal drawing off) - Draws horizontal or vertical pipes"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT key (drawing new pipe with orthogonal drawing on) - Flips the pipe's vertex"
        Incr(NumArray) : StringArray(NumArray) = ""
        Incr(NumArray) : StringArray(NumArray) = "Dragging junctions from Toolbox"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "CTRL key - Morphs junction"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT key - Splits pipe"
        Incr(NumArray) : StringArray(NumArray) = ""
        Incr(NumArray) : StringArray(NumArray) = "Panning on the Workspace"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "Toggle Pan Tool from the Workspace Toolbar (the hand icon)"
        Incr(NumArray) : StringArray(NumArray) = ""
        Incr(NumArray) : StringArray(NumArray) = "Moving junctions with connected pipes"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "CTRL key - Move junctions but pipes do not move"
        Incr(NumArray) : StringArray(NumArray) = ""
        Incr(NumArray) : StringArray(NumArray) = "Pipe and junction Properties window"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "F2 function key - Highlight feature toggle"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "F5 function key - Jump to next higher pipe or junction"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "CTRL-F5 function key - Jump to next lower pipe or junction"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT-F5 function key - Jump to next higher junction of same type"
        Incr(NumArray) : StringArray(NumArray) = vbTab & "SHIFT-CTRL-F5 function key - Jump to next lower junction of same type"

        If NumArray > 0 Then
            ' Trims the array down to the last index filled, so callers can loop up to NumArray.
            ReDim Preserve StringArray(NumArray)
        End If

    End Sub

End Module
