Imports manager

Public Class ManagerTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own sample folder.
    ''' </summary>
    Private ReadOnly Folder As String = SampleDataFolder()

    Public Sub New()
        Module1.SettupDir = Folder
        ' The manager reaches its servers by their own names, as through http_proxy.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy(ServerURL())
    End Sub

    <Fact>
    Sub SummaryShowsDataDatesAndSiteID()
        Dim Main As New frmMain
        Main.setSummary()
        ' The summary shows the thoroughfare file's date, 20261015, as "15 Oct 2026".
        Assert.Contains("Last updated:15 Oct 2026", Main.Text1.Text)
        Assert.Matches("Site ID:\d{3}", Main.Label1.Text)
    End Sub

    <Fact>
    Sub DefinitionsAreDownloadedFromTheAdminServer()
        Dim Main As New frmMain
        Dim Handler = GetType(frmMain).GetMethod("DownloadApplicationDefinitionsToolStripMenuItem_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The handler's box is answered by pressing its "Yes" button.
        CloseBoxesDuring(Sub() Handler.Invoke(Main, {Nothing, EventArgs.Empty}), "Yes")
        Assert.Contains("<definitions>", IO.File.ReadAllText(IO.Path.Combine(Folder, "Definitions.xml")))
    End Sub

    <Fact>
    Sub UpdateZipReplacesDataFilesOnce()
        ' The newer thoroughfare file is built in a separate sample folder, its version row 2 is
        ' set to 20261201, and it is zipped as UPDATE_1.ZIP into the manager's folder.
        Dim NewFile As String = IO.Path.Combine(SampleDataFolder(), "PAF_THOURGHFARE.dat")
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & NewFile)
            Conn.Open()
            Call New Mono.Data.Sqlite.SqliteCommand("UPDATE [version] SET [Text]='20261201' WHERE [id]=2", Conn).ExecuteNonQuery()
        End Using
        Using Zip = IO.Compression.ZipFile.Open(IO.Path.Combine(Folder, "UPDATE_1.ZIP"), IO.Compression.ZipArchiveMode.Create)
            IO.Compression.ZipFileExtensions.CreateEntryFromFile(Zip, NewFile, "PAF_THOURGHFARE.dat")
        End Using
        Dim Main As New frmMain
        Assert.True(Main.AreUpdatesPresent())
        Assert.True(Module1.Manager.UpdateData(True, "TelteLix", Folder, -1))
        Assert.False(Main.AreUpdatesPresent())
        Assert.Equal("20261201", Module1.Manager.GetLastUpdateStreet(Folder))
        ' The update ZIP has been used up, so a second update finds nothing and returns False.
        Assert.False(Module1.Manager.UpdateData(True, "TelteLix", Folder, -1))
    End Sub

    <Fact>
    Sub WrongCodeIsRefusedWithItsMessage()
        Dim AddLicence As New frmAddLicence
        CloseBoxesDuring(Sub() AddLicence.TryUnlockCode("ABCD:EFGH:IJKL:MNOP:QRST:UVWX"))
        Assert.Contains("Numbers entered are incorrect!", IO.File.ReadAllText(IO.Path.Combine(Folder, "Activity.log")))
        Assert.DoesNotContain("Internal Use", Module1.Manager.GetDetailedSummary())
    End Sub

    <Fact>
    Sub LicenceServerGivesNoUnlockCode()
        Dim Internet As New zInternet With {.ServerURL = "http://www.lookup-admin.example"}
        ' When the licence server answers with only an error message, the result is an empty
        ' string.
        Assert.Equal("", Internet.GetUnlockFromInternet(123456, "219", 0, "", 0))
        Assert.Contains("No unlock code is available for licence 123456", Module1.GetDataFromHTTPRequest("http://www.lookup-admin.example/xmlservice/GetLocalUnlockCode.aspx?COID=123456"))
    End Sub

End Class
