<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the program as Sub Main does, and answers the dialogs it opens.</summary>
Friend Module Gui

    Friend Function MDI() As FORMMDI
        Return CodeBase.My.MyProject.Forms.FORMMDI
    End Function

    Friend Function Menus() As FORMMenus
        Return CodeBase.My.MyProject.Forms.FORMMenus
    End Function

    ''' <summary>Sub Main without its message loop: the main window loads the demo showcase.</summary>
    Friend Sub StartProgram()
        EXE_Mode = True
        Call SetVersionInfo()
        If MDI.Visible Then Call SetupDemo() Else MDI.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs Act. The first new modal window that opens meanwhile is handed to Handle (which may call
    ''' WhileDialog again for a box opened from it), then closed. Returns that window's caption, message and control texts.
    ''' </summary>
    Friend Function WhileDialog(ByVal Act As Action, Optional ByVal Handle As Action(Of Form) = Nothing) As String
        Dim Seen As String = Nothing
        Dim Failure As Exception = Nothing
        Dim Before As Form() = Application.OpenForms.Cast(Of Form).ToArray
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    Dim Dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Modal AndAlso F.Visible AndAlso Not Before.Contains(F))
                                    If Dlg Is Nothing Then Exit Sub
                                    Closer.Stop()
                                    Try
                                        If Handle IsNot Nothing Then Handle(Dlg)
                                    Catch ex As Exception
                                        Failure = ex
                                    End Try
                                    Dim Msg As Reflection.FieldInfo = Dlg.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                    Seen = Texts(Dlg) & If(Msg Is Nothing, "", vbLf & CStr(Msg.GetValue(Dlg)))
                                    Dlg.Close()
                                End Sub
        Closer.Start()
        Try
            Act()
        Finally
            Closer.Stop()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("In the dialog: " & Failure.Message, Failure)
        Return Seen
    End Function

    Friend Function Texts(ByVal C As Control) As String
        Return C.Text & vbLf & String.Join(vbLf, C.Controls.Cast(Of Control).Select(Function(X) Texts(X)))
    End Function

    ''' <summary>Raises a control's event through its On... method, as a user's action does.</summary>
    Friend Sub Raise(ByVal C As Control, ByVal OnEvent As String, Optional ByVal e As EventArgs = Nothing)
        C.GetType.GetMethod(OnEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {If(e, EventArgs.Empty).GetType}, Nothing).Invoke(C, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Writes a model file into the temp folder and returns its path.</summary>
    Friend Function ModelFile(ByVal Name As String, ByVal ParamArray Lines() As String) As String
        Dim Path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, Name)
        System.IO.File.WriteAllLines(Path, Lines)
        Return Path
    End Function

    ''' <summary>Opens a model file through OpenNamedBuildFile; returns any message it showed.</summary>
    Friend Function OpenModel(ByVal Path As String) As String
        ProjectPathName = Path
        ProjectName = System.IO.Path.GetFileName(Path)
        Return WhileDialog(Sub() OpenNamedBuildFile())
    End Function

End Module
