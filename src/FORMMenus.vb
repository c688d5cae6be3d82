''' <summary>
''' Holds the program's main menu and its Click handlers. FORMMDI takes the menu strip as its own
''' when it loads; this form itself is never shown.
''' </summary>
Public Class FORMMenus

    Private Sub MNU_File_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_File_New.Click
        Call FORMMDI.MNU_FileNew()
    End Sub

    Private Sub MNU_File_Open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_File_Open.Click
        Using Dlg As New OpenFileDialog With {.Filter = "Models (*.imp)|*.imp", .Title = "Open"}
            ' Cancelling leaves the project name and path as they were.
            If Dlg.ShowDialog(FORMMDI) <> DialogResult.OK Then Exit Sub
            ProjectPathName = Dlg.FileName
            ProjectName = System.IO.Path.GetFileName(Dlg.FileName)
        End Using
        ' Name and path are already set before the demo check, so they stay set even when
        ' CheckDemoOK does not return -1 and OpenNamedBuildFile is not called.
        If CheckDemoOK(True) = -1 Then Call OpenNamedBuildFile()
    End Sub

    Private Sub MNU_File_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_File_Exit.Click
        FORMMDI.Close()
    End Sub

    Private Sub MNU_Analysis_TransientCheckpoints_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_Analysis_TransientCheckpoints.Click
        ' The dialog gets its own copy, filled from ComponentData.TransientControl; Checkpoint is
        ' a structure, so assigning it copies the values and the shared settings are not edited in
        ' place.
        Dim Data As New AnalysisSetup.TransientData
        Call Data.SyncInternalData()
        Using Dlg As New TransientCheckpoint_Form(Data)
            Dlg.ShowDialog(FORMMDI)
        End Using
    End Sub

    Private Sub MNU_Database_ShowContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_Database_ShowContents.Click
        Call DBReview()
    End Sub

    Private Sub MNU_Help_Keyboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_Help_Keyboard.Click
        Dim Lines() As String = Nothing
        Dim NumLines As Integer
        Call BuildKeyboardString(Lines, NumLines)
        ' String.Join starts at index 1 and takes NumLines entries, so the lines from
        ' BuildKeyboardString are read as 1-based; the skipped arguments keep no help topic and
        ' the first button as default.
        Call ShowMessage(String.Join(vbNewLine, Lines, 1, NumLines), MessageBoxButtons.OK, MessageBoxIcon.None, FORMMDI, , , "Keyboard Shortcuts")
    End Sub

    Private Sub MNU_Help_Support_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_Help_Support.Click
        Call ShowSupportForm()
    End Sub

    Private Sub tb_Help_HowtoOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_Help_HowtoOrder.Click
        Call ShowOrderForm()
    End Sub

    Private Sub MNU_Help_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_Help_About.Click
        ' Two version strings go on separate lines, and a blank line follows them.
        Dim Msg As String = GetAppVersionString(6) & vbNewLine & GetAppVersionString(3) & vbNewLine & vbNewLine
        Msg &= GetCopyrightInfo(True).Replace("&&", "&") & vbNewLine & vbNewLine & GetWarningText() '"&&" as a label with mnemonics shows it
        ' The caption is given here, so ShowMessage does not fall back to the program name alone.
        Call ShowMessage(Msg, MessageBoxButtons.OK, MessageBoxIcon.Information, FORMMDI, , , "About " & RENVEVIAAppName)
    End Sub

End Class
