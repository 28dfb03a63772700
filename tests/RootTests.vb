''' <summary>Root's own rules: settings, recent projects, number text, default prices.</summary>
Public Class RootTests
    Inherits UserFolderTest

    <Fact>
    Public Sub SettingsSavedAreReadBackOnTheNextStart()
        Dim First As New Root
        ' Each test has a new user folder, so no settings file exists yet.
        Assert.False(First.LoadSettingsFromFileSuccessful)
        First.Language = "Norsk/Norwegian"
        First.sizeX = 812
        First.UnitCurrency = "NOK"
        First.PageMargins = New Printing.Margins(11, 12, 13, 14)
        First.OurReferenceName = "Kari"
        First.ResentProjFiles = "/p/a.lcc|/p/b.lcc"
        First.ShowWelcomeDialog = False
        First.NewAutomaticUpdateCheck = False
        First.SaveSettingsToFile()

        Dim Second As New Root
        ' The second Root reads the file the first one wrote.
        Assert.True(Second.LoadSettingsFromFileSuccessful)
        Assert.Equal("Norsk/Norwegian", Second.Language)
        Assert.Equal(812, Second.sizeX)
        Assert.Equal("NOK", Second.UnitCurrency)
        Assert.Equal(13, Second.PageMargins.Top)
        Assert.Equal("Kari", Second.OurReferenceName)
        Assert.Equal("/p/a.lcc|/p/b.lcc", Second.ResentProjFiles)
        Assert.False(Second.ShowWelcomeDialog)
        ' NewAutomaticUpdateCheck was saved as False, and on the next start
        ' AskIfUseAutomaticUpdateCheck reads True.
        Assert.True(Second.AskIfUseAutomaticUpdateCheck)
    End Sub

    <Fact>
    Public Sub AnIncompleteSettingsFileCountsAsNoSettings()
        Directory.CreateDirectory(Path.Combine(Config, "Life Cycle Cost calculator"))
        File.WriteAllText(Path.Combine(Config, "Life Cycle Cost calculator", "settings.txt"), "Language" & vbTab & "English")
        ' A settings file holding only the language line counts as not loaded.
        Assert.False(New Root().LoadSettingsFromFileSuccessful)
    End Sub

    <Fact>
    Public Sub RecentProjectsAreNewestFirstWithoutRepeatsAndCanBeRemoved()
        Dim Root As New Root
        Dim Menu As New ToolStripMenuItem
        ' AddRecentProject is a property with a parameter, so setting it adds the path. Adding a
        ' path that is already listed moves it to the top instead of repeating it.
        Root.AddRecentProject(Menu) = "/p/a.lcc"
        Root.AddRecentProject(Menu) = "/p/b.lcc"
        Root.AddRecentProject(Menu) = "/p/a.lcc"
        Assert.Equal({"/p/a.lcc", "/p/b.lcc"}, Menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(I) CStr(I.Tag)))
        Root.RemoveRecentProject(Menu, "/p/a.lcc")
        Assert.Equal("/p/b.lcc", Root.ResentProjFiles)
        Assert.Equal(1, Menu.DropDownItems.Count)
        For i = 1 To 12
            Root.AddRecentProject(Menu) = "/p/" & i & ".lcc"
        Next
        ' Twelve more paths on top of the one left keep only the ten newest, and the newest is
        ' first.
        Assert.Equal(10, Menu.DropDownItems.Count)
        Assert.Equal("/p/12.lcc", Menu.DropDownItems(0).Tag)
    End Sub

    <Fact>
    Public Sub NumberTextAlwaysHasADecimalPartInTheDecimalChar()
        Dim Root As New Root With {.DecimalChar = ","}
        ' AddDecimal takes a number or text, writes it with DecimalChar and adds ".0" style
        ' decimals to whole numbers. Empty text stays empty.
        Assert.Equal("12,0", Root.AddDecimal(12))
        Assert.Equal("12,5", Root.AddDecimal("12.5"))
        Assert.Equal("", Root.AddDecimal(""))
        Root.DecimalChar = "."
        ' A comma in the input becomes the dot once DecimalChar is ".".
        Assert.Equal("3.25", Root.AddDecimal("3,25"))
    End Sub

    <Fact>
    Public Sub OnlyTrueTextIsTrueAndUnknownCurrenciesHaveNoDefaultPrice()
        Dim Root As New Root
        ' The default property turns text into Boolean, and only the exact text "True" gives True.
        Assert.True(Root("True"))
        Assert.False(Root("true"))
        Assert.False(Root(""))
        ' A known currency's price comes back formatted through AddDecimal. An unknown currency
        ' gives an empty string.
        Assert.Equal(Root.AddDecimal(0.8), Root.GetDefaultEnergyPrice("NOK"))
        Assert.Equal("", Root.GetDefaultEnergyPrice("XYZ"))
    End Sub
End Class
