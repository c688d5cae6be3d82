Module StartUp

    Sub Main()
        'this is the compiled program, so the demo's file-date check stays in force
        EXE_Mode = True
        Call SetVersionInfo()
        Application.EnableVisualStyles()
        Application.Run(FORMMDI)
    End Sub

End Module
