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

    ' A data folder whose three data files are made from the sample SQL in stubs/data.
    Function SampleDataFolder() As String
        Dim Folder As String = NewDataFolder()
        For Each Name As String In {"PAF_FULL", "PAF_THOURGHFARE", "PAF_POSTZON"}
            Dim Sql As String = IO.File.ReadAllText(IO.Path.Combine(RepoDir, "stubs", "data", Name & ".sql"))
            IO.File.Delete(IO.Path.Combine(Folder, Name & ".dat"))
            Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Folder, Name & ".dat"))
                Conn.Open()
                Using Cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Conn)
                    Cmd.ExecuteNonQuery()
                End Using
            End Using
        Next
        Return Folder
    End Function

    Function RepoDir() As String
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(Dir, "stubs"))
            Dir = IO.Path.GetDirectoryName(Dir.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return Dir
    End Function

    ' Runs Action and answers each message box or dialog it opens, as its user would, until it
    ' returns: the button named Answer is pressed where there is one, else the box is closed.
    ' Returns the texts of the message boxes (Mono's message box keeps it in msgbox_text).
    Function CloseBoxesDuring(ByVal Action As Action, Optional ByVal Answer As String = "") As List(Of String)
        Dim Texts As New List(Of String)
        Dim Watcher As New Threading.Timer(
            Sub(State)
                For Each Box As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                    If Not Box.Modal Then Continue For
                    Dim TextField = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    If TextField IsNot Nothing Then Texts.Add(CStr(TextField.GetValue(Box)))
                    Dim Button = Box.Controls.OfType(Of Windows.Forms.Button).FirstOrDefault(Function(B) B.Text.Replace("&", "") = Answer)
                    If Button IsNot Nothing Then Box.BeginInvoke(New Action(AddressOf Button.PerformClick)) Else Box.BeginInvoke(New Action(AddressOf Box.Close))
                Next
            End Sub, Nothing, 300, 300)
        Try
            Action()
        Finally
            Watcher.Dispose()
        End Try
        Return Texts
    End Function

    ' The stand-in server, started once on a free port.
    Private ServerPort As Integer
    Function ServerURL() As String
        If ServerPort = 0 Then
            Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            Probe.Start()
            ServerPort = CType(Probe.LocalEndpoint, Net.IPEndPoint).Port
            Probe.Stop()
            StandInServer.Server.Start(ServerPort)
        End If
        Return "http://127.0.0.1:" & ServerPort
    End Function

    Function InternetLookup(ByVal DataKey As String) As IxdaBex.IxdaBex
        Dim Lookup As New IxdaBex.IxdaBex(IO.Path.GetTempPath())
        Lookup.SetServiceURL(ServerURL())
        Lookup.SetDataKey(DataKey)
        Return Lookup
    End Function

    Function LocalLookup(ByVal Folder As String) As IxdaBex.IxdaBex
        Dim Lookup As New IxdaBex.IxdaBex(Folder)
        Lookup.LMSetDataPath(Folder)
        Return Lookup
    End Function

End Module
