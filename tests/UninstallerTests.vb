''' <summary>
''' Seeds an image file in the folder Root reports for the company database, plus a settings file
''' and a nested My luminaires tree for two fake users under a temporary home. It then drives
''' FormUninstaller to its uninstalling page with database and luminaire removal checked and
''' settings removal unchecked. The test waits on the info label, then checks what was deleted and
''' what was kept. The Finally block restores the environment and removes the fake homes.
''' </summary>
Public Class UninstallerTests
    <Fact>
    Public Sub RemovesTheCalculatorsDatabaseAndEveryUsersMyLuminairesButNotTheSettings()
        ' The database where the calculator puts it, so the test fails when the two programs disagree.
        Dim DBImages As String = New Root().CompanyDBImagePath
        Directory.CreateDirectory(DBImages)
        File.WriteAllText(Path.Combine(DBImages, "a.jpg"), "i")
        ' The GUID in "N" format gives a fresh folder name for each run.
        Dim Homes As String = Path.Combine(Path.GetTempPath(), "untest" & Guid.NewGuid.ToString("N"))
        ' Saved so Finally can restore it; if it was unset, the Nothing restores that state.
        Dim OldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        For Each User As String In {"user", "other"}
            Dim Dir As String = Path.Combine(Homes, User, ".config", "Life Cycle Cost calculator")
            Directory.CreateDirectory(Path.Combine(Dir, "My luminaires", "sub"))
            File.WriteAllText(Path.Combine(Dir, "settings.txt"), "s")
            File.WriteAllText(Path.Combine(Dir, "My luminaires", "sub", "a.lccl"), "l")
        Next
        ' Mono reads HOME once, but XDG_CONFIG_HOME (its ApplicationData) on every call.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Homes, "user", ".config"))
        Try
            Dim Form As New NorsaVio.FormUninstaller
            ' Find searches nested containers, and (0) throws when a name is absent, so a renamed
            ' control fails the test at once.
            Dim Box = Function(Name As String) CType(Form.Controls.Find(Name, True)(0), CheckBox)
            Box("CheckBoxRemoveDB").Checked = True
            Box("CheckBoxRemoveSettings").Checked = False
            Box("CheckBoxRemoveMyDBs").Checked = True
            ' The test relies on setting Page alone to start the removal.
            Form.Page = NorsaVio.FormUninstaller.Pages.UninstallingFiles
            Dim Info As Control = Form.Controls.Find("LabInfo", True)(0)
            Dim Until As Date = Now.AddSeconds(20)
            ' DoEvents lets the form's work run on this thread; after 20 seconds the loop ends and
            ' the asserts report whatever is left.
            Do While Info.Text <> "Additional files uninstalled successfully" And Now < Until
                Application.DoEvents()
            Loop
            Assert.False(File.Exists(Path.Combine(DBImages, "a.jpg")))
            For Each User As String In {"user", "other"}
                Dim Dir As String = Path.Combine(Homes, User, ".config", "Life Cycle Cost calculator")
                Assert.False(Directory.Exists(Path.Combine(Dir, "My luminaires")))
                Assert.True(File.Exists(Path.Combine(Dir, "settings.txt")))
            Next
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", OldConfig)
            ' Recursive, and runs even when an assert fails.
            Directory.Delete(Homes, True)
        End Try
    End Sub
End Class
