''' <summary>The Updater against the update server stand-in (stubs/updateserver), which .ci/run starts on port 80 with
''' its files folder, lcc.example and updates.example being 127.0.0.1 in /etc/hosts.</summary>
Public Class UpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder, which Dispose
    ''' deletes.
    ''' </summary>
    ReadOnly SharedDir As String = Path.Combine(Path.GetTempPath(), "updtest" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Four levels up from the test binary reaches the stub server's served files, used as the
    ''' expected bytes.
    ''' </summary>
    ReadOnly Files As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/updateserver/files")

    Function NewUpdater(Optional ByVal InfoFileName As String = "") As ZendaFen.Updater
        ' Each call builds a fresh Updater on the same SharedDir, so updaters within one test
        ' share downloaded files.
        Return New ZendaFen.Updater(ProgramCompanies.Indoor, "", SharedDir, "http://lcc.example", True, False, InfoFileName)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Checked first because a test may never create the folder.
        If Directory.Exists(SharedDir) Then Directory.Delete(SharedDir, True)
    End Sub

    <Fact>
    Public Sub TheProgramVersionIsComparedWithTheServersUpdateFile()
        ' The server's version must be above 1.0 but at most 2.0 for both asserts to hold.
        Assert.False(NewUpdater().ProgramIsUpToDate("1.0"))
        Assert.True(NewUpdater().ProgramIsUpToDate("2.0"))
        ' The /updateinfofile: name; a file the server lacks (404) means nothing new.
        Assert.True(NewUpdater("current.txt").ProgramIsUpToDate("1.0"))
        Assert.True(NewUpdater("missing.txt").ProgramIsUpToDate("1.0"))
    End Sub

    <Fact>
    Public Sub ANewerDatabaseIsDownloadedAndDecompressedWithTheImagesItNames()
        Dim Updater As ZendaFen.Updater = NewUpdater()
        ' The empty folder has no local database yet, so it reads as outdated.
        Assert.False(Updater.DBIsUpToDate)
        Assert.True(Updater.UpdateDBPublic())
        Assert.Equal(File.ReadAllBytes(Files & "/databases/Brisavik/db.txt"), File.ReadAllBytes(Updater.LocalDBFilePath))
        Assert.True(Updater.DBIsUpToDate)

        Directory.CreateDirectory(Updater.LocalImageFilesDir)
        ' The database does not name this image, so RemoveUnusedDBImages must delete it.
        File.WriteAllText(Updater.LocalImageFilesDir & "/old.jpg", "")
        ' Progress reporting is enabled because BackgroundWorker throws on ReportProgress
        ' otherwise.
        Dim Worker As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
        Assert.Equal({"fjord235.jpg", "gran120.jpg"}, Updater.UpdateDBImageList().Cast(Of String))
        ' And, not AndAlso, so the cleanup runs even if the download fails.
        Assert.True(Updater.UpdateDBImages(Worker) And Updater.RemoveUnusedDBImages(Worker))
        ' Sorted so the file order does not matter; old.jpg must be gone.
        Assert.Equal({"fjord235.jpg", "gran120.jpg"}, Directory.GetFiles(Updater.LocalImageFilesDir).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F))
        Assert.Equal(File.ReadAllBytes(Files & "/databases/Brisavik/images/gran120.jpg"), File.ReadAllBytes(Updater.LocalImageFilesDir & "/gran120.jpg"))
    End Sub

    <Fact>
    Public Sub TheServerIsValidByItsAnswersToRandomKeys()
        Dim Updater As ZendaFen.Updater = NewUpdater()
        ' Thirty rounds, because each round uses new random keys.
        For ii As Integer = 1 To 30
            Assert.True(Updater.IsValidServer())
            Assert.Matches("^[0-9A-Za-z]{8}$", Updater.CreateKey())
        Next
    End Sub
End Class
