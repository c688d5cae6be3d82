''' <summary>
''' Opens help topics in a local HTML page. Each Item access builds a fresh HelpTopic, and
''' OpenHelpFile turns Help\RENVEVIAHelp.html beside the program into a file URI whose fragment is
''' the enum member name, for example "#FourQuad_Selection".
''' </summary>
Module HelpSource

    Friend Enum HelpEnum
        None
        TransientCheckpoint
        FourQuad_Selection
        FourQuad_Reference_Point
        FourQuad_Data_Suggestion
    End Enum

    Friend ReadOnly RENVEVIAHelp As New HelpTopics

    Friend Class HelpTopics
        Default Friend ReadOnly Property Item(ByVal Topic As HelpEnum) As HelpTopic
            Get
                Return New HelpTopic With {.Topic = Topic}
            End Get
        End Property
    End Class

    Friend Class HelpTopic
        Friend Topic As HelpEnum

        ''' <summary>Opens the help page shipped in Help\ at this topic's anchor.</summary>
        Friend Sub OpenHelpFile()
            Dim Page As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Help", "RENVEVIAHelp.html")
            ' AbsoluteUri escapes characters such as spaces in the install path, so the page
            ' address stays valid.
            Call LaunchApp(New Uri(Page).AbsoluteUri & "#" & Topic.ToString, 1, False, "")
        End Sub
    End Class

End Module
