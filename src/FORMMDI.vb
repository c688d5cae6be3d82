Public Class FORMMDI

    Private Sub FORMMDI_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = GetAppVersionString(0)

        '...the program's main menu is kept on FORMMenus...
        Me.MainMenuStrip = FORMMenus.MNU_Main
        Me.Controls.Add(FORMMenus.MNU_Main)

        FORMWorkspace.MdiParent = Me
        FORMWorkspace.Show()

        Call SetupDemo()
    End Sub

    ''' <summary>Empties the model and the workspace.</summary>
    Friend Sub MNU_FileNew()
        Call ClearModel()
        ProjectName = ""
        ProjectPathName = ""
        Call FORMWorkspace.DiagramWS.RENVEVIAClear()
    End Sub

End Class
