Module DBCustom_Mod

    ''' <summary>
    ''' The connected databases: the *.dat files in the Databases folder beside the program, by the
    ''' description on their first line.
    ''' </summary>
    Friend Function ConnectedDatabases() As Dictionary(Of String, String)
        Dim Found As New Dictionary(Of String, String)
        Dim Folder As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Databases")
        For Each DBFile As String In System.IO.Directory.GetFiles(Folder, "*.dat")
            Found(System.IO.File.ReadLines(DBFile).FirstOrDefault) = DBFile
        Next
        Return Found
    End Function

    ''' <summary>The path of the connected database with this description, "" if none.</summary>
    Friend Function GetDBFileName(ByVal Description As String) As String
        Dim DBFile As String = ""
        If ConnectedDatabases.TryGetValue(Description, DBFile) Then Return DBFile
        Return ""
    End Function

    ''' <summary>The records of a database file: every line after the description.</summary>
    Friend Function GetDBRecords(ByVal DBFile As String) As String()
        Return System.IO.File.ReadAllLines(DBFile).Skip(1).ToArray
    End Function

End Module
