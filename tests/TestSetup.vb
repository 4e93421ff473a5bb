' The components keep their state in modules (SettupDir, licence files), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSetup

    ' A data folder as the licence manager leaves it: manager.exe and the three data files.
    Function NewDataFolder() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "backend-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        For Each Name As String In {"manager.exe", "PAF_FULL.dat", "PAF_THOURGHFARE.dat", "PAF_POSTZON.dat"}
            IO.File.WriteAllText(IO.Path.Combine(Folder, Name), "")
        Next
        Return Folder
    End Function

    Function LocalLookup(ByVal Folder As String) As IxdaBex.IxdaBex
        Dim Lookup As New IxdaBex.IxdaBex(Folder)
        Lookup.LMSetDataPath(Folder)
        Return Lookup
    End Function

End Module
