''' <summary>Gives each test a clean user folder: Mono reads XDG_CONFIG_HOME (its ApplicationData) on every call.</summary>
Public MustInherit Class UserFolderTest
    Implements IDisposable

    ReadOnly OldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Protected ReadOnly Config As String = Path.Combine(Path.GetTempPath(), "usertest" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
        Directory.CreateDirectory(Config)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", OldConfig)
        Directory.Delete(Config, True)
    End Sub
End Class
