Module CommonRoutines

    ''' <summary>
    ''' Shows a message box. The caption defaults to the program's name. With a help topic the box
    ''' gets a Help button that opens that topic.
    ''' </summary>
    Friend Function ShowMessage(ByVal Msg As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal Owner As IWin32Window = Nothing, Optional ByVal HelpTopic As HelpSource.HelpEnum = HelpSource.HelpEnum.None, Optional ByVal DefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal Caption As String = Nothing) As DialogResult
        If String.IsNullOrEmpty(Caption) Then Caption = RENVEVIAAppName
        If HelpTopic = HelpSource.HelpEnum.None Then
            Return MessageBox.Show(Owner, Msg, Caption, Buttons, Icon, DefaultButton)
        End If

        'the Help button raises HelpRequested on the owner
        Dim HelpOwner As Control = If(TryCast(Owner, Control), FORMMDI)
        Dim OpenTopic As HelpEventHandler = Sub(sender, e) HelpSource.RENVEVIAHelp.Item(HelpTopic).OpenHelpFile()
        AddHandler HelpOwner.HelpRequested, OpenTopic
        Try
            Return MessageBox.Show(HelpOwner, Msg, Caption, Buttons, Icon, DefaultButton, 0, True)
        Finally
            RemoveHandler HelpOwner.HelpRequested, OpenTopic
        End Try
    End Function

    ''' <summary>Sets ProgName to the program's name and returns its number: 9 Impulse, 20 xStream.</summary>
    Friend Function GetAppNumber(ByRef ProgName As String) As Integer
        ProgName = AppName
        Return If(AppName = "xStream", 20, If(AppName = "Impulse", 9, 0))
    End Function

    Friend Function FileExists(ByVal FileName As String) As Boolean
        Return System.IO.File.Exists(FileName)
    End Function

    ''' <summary>The text from the 0-based index Start on.</summary>
    Friend Function RightX(ByVal Text As String, ByVal Start As Integer) As String
        If Start >= Text.Length Then Return ""
        Return Text.Substring(Start)
    End Function

    Friend Function ToUpperRENVEVIA(ByVal Text As String) As String
        Return Text.ToUpperInvariant
    End Function

    Friend Sub Incr(ByRef Number As Integer)
        Number += 1
    End Sub

    ''' <summary>
    ''' Starts a program, or opens a document or web address with the program the system has for
    ''' it.
    ''' </summary>
    Friend Sub LaunchApp(ByVal Target As String, ByVal WindowStyle As Integer, ByVal Wait As Boolean, ByVal Args As String)
        Try
            Dim Info As New ProcessStartInfo(Target, Args) With {.UseShellExecute = True}
            '...Mono's shell does not open addresses; the desktop's opener does...
            If Environment.OSVersion.Platform = PlatformID.Unix AndAlso Target.Contains("://") Then Info = New ProcessStartInfo("xdg-open", Chr(34) & Target & Chr(34)) With {.UseShellExecute = False}
            Process.Start(Info)
        Catch ex As Exception
            Call ShowMessage("Cannot open " & Target & vbNewLine & vbNewLine & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    Friend Function IsAutomatedSizingUsedAny() As Boolean
        Return ScenarioMgr.Scenario.Any(Function(S) S.UsesAutomatedSizing)
    End Function

    ''' <summary>Starts a use of a licence feature through oShafer. A refusal leaves TransactionID 0.</summary>
    Friend Sub FeatureStartAndStop(ByVal ModuleName As String, ByVal Feature As String, ByVal Reserved As Object, ByVal Start As Boolean, ByRef TransactionID As Integer, ByRef Description As String)
        Description = ModuleName & ":" & Feature
        TransactionID = oShafer.FeatureStart(LicenseCodeComputerUser, Description)
    End Sub

End Module
