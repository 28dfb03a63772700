''' <summary>The company database viewer and the three guides, run on the data files that ship with ZendaFen.</summary>
Public Class GuideTests
    Inherits UserFolderTest

    ReadOnly Prg As FormPrg
    ReadOnly Tree As TreeView
    ReadOnly Lum As Luminaire

    ''' <summary>The program's code reaches its forms through their default instances (My.Forms).</summary>
    Shared Function DefaultForm(Of T)() As T
        ' Reads the non-public shared Forms property of the program's MyProject type by
        ' reflection, then reads the property named after the form type. Through My.Forms, that
        ' read creates the default instance if none exists, so the tests and the program's own
        ' code work on the same form object.
        Dim Forms As Object = GetType(FormPrg).Assembly.GetType("ZendaFen.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Return CType(Forms.GetType.GetProperty(GetType(T).Name).GetValue(Forms), T)
    End Function

    ''' <summary>
    ''' Searches every nested control, not only direct children, and takes the first match. If no
    ''' control has that name, the empty array makes (0) throw IndexOutOfRangeException, so a
    ''' renamed control fails the test right here.
    ''' </summary>
    Shared Function Find(Of T As Control)(Form As Form, Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh project on the
    ''' same default FormPrg.
    ''' </summary>
    Public Sub New()
        ' A new project with one solution holding one selected luminaire type, as the main window builds them.
        Prg = DefaultForm(Of FormPrg)()
        ' Every shipped data file the tests use (db\db.txt, lamps.txt, usage.txt) is looked up
        ' from this folder, the folder the program assembly was loaded from.
        Prg.prgPath = Path.GetDirectoryName(GetType(FormPrg).Assembly.Location)
        Prg.newProject()
        Tree = Find(Of TreeView)(Prg, "projTree")
        ' Tree.Nodes(0) is taken to be the project node that newProject has just created.
        Dim SolNode As TreeNode = Tree.Nodes(0).Nodes.Add("Solution")
        Dim Sol As New Solution(Prg.Root, SolNode)
        Lum = New Luminaire(Prg.Root, SolNode.Nodes.Add("Luminaire"))
        ' The guides in the tests below write into Lum, so Lum must be the selected tree node and
        ' its values must be loaded into the form.
        Tree.SelectedNode = Lum.Node
        Prg.LoadValuesToForm(Lum.Node)
    End Sub

    <Fact>
    Public Sub TheShippedDatabaseIsListedSearchedAndItsLuminaireInsertedWithItsValues()
        ' The viewer is never shown, so its Load does not run.
        Dim Viewer = DefaultForm(Of FormDBViewer)()
        Prg.Updater = New Updater(Prg.Root.ProgramCompany, Prg.Root.ProgramPath, Prg.Root.ProgramSharedPath, "", False, False, "") ' no update running
        Viewer.GetType.GetField("Root", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Viewer, Prg.Root) ' as its Load does
        Viewer.LoadDB(Path.Combine(Prg.prgPath, "db", "db.txt"))
        ' LoadDB fills the non-public Luminaires ArrayList. Copying it into a typed list lets the
        ' search be checked row by row, apart from the ListView.
        Dim Rows = CType(Viewer.GetType.GetField("Luminaires", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Viewer), ArrayList).Cast(Of FormDBViewer.Luminaire).ToList
        ' The shop luminaire is marked "Hide Professional", which hides it from the default (Indoor) program.
        Assert.Equal({"Arvo 228 HF", "Arvo 414 HF", "Bruni 236 HF", "Cirro 155 HF", "Dalen 226"}, Rows.Select(Function(R) R.Name))
        ' The version comes from the loaded file; the next test relies on the shipped db.txt being
        ' version 1.
        Assert.EndsWith("(Version 1)", Viewer.Text)

        Find(Of TextBox)(Viewer, "TextLuminaireName").Text = "arvo"
        ' The test builds the same case-insensitive Regex from PatternString that the viewer
        ' searches with. "arvo" then matches the SearchString of the two Arvo rows, found by their
        ' article numbers.
        Dim Search As New Text.RegularExpressions.Regex(Viewer.PatternString, Text.RegularExpressions.RegexOptions.IgnoreCase)
        Assert.Equal({"40-2281", "40-4141"}, Rows.Where(Function(R) Search.IsMatch(R.SearchString)).Select(Function(R) R.ArticleNumber))
        ' Typed text is taken as it is: a dot is no wildcard and a bracket no error.
        For Each Typed In {"arvo.2", "arvo ("}
            Find(Of TextBox)(Viewer, "TextLuminaireName").Text = Typed
            ' If the dot were a wildcard, "arvo.2" would match "Arvo 228 HF" through its space.
            ' "arvo (" left unescaped would make the Regex constructor throw for an unclosed
            ' group, so getting to IsMatch shows PatternString escapes it.
            Search = New Text.RegularExpressions.Regex(Viewer.PatternString, Text.RegularExpressions.RegexOptions.IgnoreCase)
            Assert.Empty(Rows.Where(Function(R) Search.IsMatch(R.SearchString)))
        Next

        ' A search started while the last one still runs waits for it, then lists its own rows.
        Find(Of TextBox)(Viewer, "TextLuminaireName").Text = "arvo"
        ' The tick handler is called twice straight away, so the second search starts while the
        ' first may still run. Exactly two items must remain, neither four nor zero.
        Dim SearchTick As MethodInfo = Viewer.GetType.GetMethod("TimerSearch_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
        SearchTick.Invoke(Viewer, {Nothing, EventArgs.Empty})
        SearchTick.Invoke(Viewer, {Nothing, EventArgs.Empty})
        Dim List As ListView = Find(Of ListView)(Viewer, "ListViewLuminaires")
        ' Waits up to ten seconds while pumping messages, so that list updates handed to the UI
        ' thread can run. The loop ends as soon as two items are shown.
        Dim Until As Date = Now.AddSeconds(10)
        While List.Items.Count < 2 And Now < Until
            Application.DoEvents()
        End While
        Assert.Equal(2, List.Items.Count)

        ' With the solution node selected, the new luminaire is expected to be added under it, as
        ' a sibling of Lum (checked on the next lines).
        Tree.SelectedNode = Lum.Node.Parent
        ' Rows(2) is "Bruni 236 HF" in the order asserted above.
        Dim Inserted As Luminaire = Rows(2).CreateLCCLuminaire()
        Assert.Same(Lum.Node.Parent, Inserted.Node.Parent)
        Assert.Equal({"Bruni 236 HF", "41-2361", "T8 2x36W"}, {Inserted.Name, Inserted.ArticleNumber, Inserted.LightSourceName.Text})
        ' A total load of 72 is two light sources of 36 W each (2 × 36).
        Assert.Equal({2, 72, 15000, 0.5, 50000}, {Inserted.NumberOfLightSources, Inserted.TotalLoad, Inserted.LightSourceLifeTime,
                     Inserted.ParasiticPower, Inserted.BallastLifeTimeWith10Reduction}.Select(Function(V) CDbl(V.ValueAsDouble)))
        Assert.True(Inserted.ParasiticPowerEnabled And Inserted.BallastChangesEnabled And Inserted.LightSourceIncluded)
    End Sub

    <Fact>
    Public Sub TheStartGoesOnWhenANewerShippedDatabaseCannotReplaceTheInstalledOne()
        ' Any installed db.txt is saved first and restored in Finally, so the user folder is left
        ' as it was found.
        Dim Installed As String = Prg.Root.CompanyDBPath & "\db.txt"
        Directory.CreateDirectory(Prg.Root.CompanyDBPath)
        Dim Before As Byte() = If(File.Exists(Installed), File.ReadAllBytes(Installed), Nothing)
        ' Version 0 is older than the shipped file, so initCompanyDB will try to replace it.
        File.WriteAllText(Installed, "Version:0")
        Try
            ' FileShare.Read refuses other opens for writing or deleting while the stream is open,
            ' so the replacement cannot happen. The start must still report success.
            Using Lock As New FileStream(Installed, FileMode.Open, FileAccess.Read, FileShare.Read) ' open in another program
                Assert.True(Prg.initCompanyDB()) ' the shipped db.txt has version 1
            End Using
        Finally
            If Before Is Nothing Then File.Delete(Installed) Else File.WriteAllBytes(Installed, Before)
        End Try
    End Sub

    <Fact>
    Public Sub ARowIsHiddenByItsHideColumnItsCompanysColumnOrItsLanguagesColumn()
        ' The fifth heading is the current language, so the language column is the fifth
        ' tab-separated field.
        Dim Headings = {"Name", "Article number", "Hide", "Hide Retail", Prg.Root.Language}
        ' The Luminaire constructor reports through Exclude and Complete, which the lambda reads
        ' after the call. A row counts as hidden if it is excluded or incomplete.
        Dim Hidden = Function(Row As String, Company As ProgramCompanies)
                         Dim Exclude, Complete As Boolean
                         Dim L As New FormDBViewer.Luminaire(Row, Headings, Exclude, Complete, Company)
                         Return Exclude Or Not Complete
                     End Function
        ' With Hide empty and "x" under Hide Retail, the row shows for Indoor and is hidden for
        ' Retail (next line).
        Assert.False(Hidden("A" & vbTab & "1" & vbTab & vbTab & "x", ProgramCompanies.Indoor))
        Assert.True(Hidden("A" & vbTab & "1" & vbTab & vbTab & "x", ProgramCompanies.Retail))
        ' Here the "x" is the third field, Hide, which hides the row for Indoor as well.
        Assert.True(Hidden("A" & vbTab & "1" & vbTab & "x", ProgramCompanies.Indoor))
        ' Three tabs put the "x" in the fifth field, the language column.
        Assert.True(Hidden("A" & vbTab & "1" & vbTab & vbTab & vbTab & "x", ProgramCompanies.Indoor))
        Assert.True(Hidden("A" & vbTab & "", ProgramCompanies.Indoor)) ' no article number
    End Sub

    <Fact>
    Public Sub TheLightSourceGuideWritesTheChosenLampIntoTheLuminaire()
        Assert.True(File.Exists(Path.Combine(Prg.prgPath, "lamps.txt"))) ' else the guide stops on a message box
        Dim Guide As New FormLightSourceGuide
        Guide.Show() ' ILCOS codes by default
        ' Setting SelectedItem in code raises the same selection-change event as a click, so the
        ' guide reacts as it would to the user.
        Find(Of ListBox)(Guide, "ListBoxType").SelectedItem = "FDH"
        Find(Of ListBox)(Guide, "ListBoxNoOfLamps").SelectedItem = "4" ' its only wattage and ballast (HF) follow
        Find(Of Button)(Guide, "BtnInsert").PerformClick()
        Assert.Equal("FDH (T16) 4x14W", Lum.LightSourceName.Text)
        Assert.Equal({4, 64, 20000}, {Lum.NumberOfLightSources, Lum.TotalLoad, Lum.LightSourceLifeTime}.Select(Function(V) CDbl(V.ValueAsDouble)))
    End Sub

    <Fact>
    Public Sub TheUsageFactorGuideWritesTheFactorOfBuildingRoomAndControlSystem()
        Assert.True(File.Exists(Path.Combine(Prg.prgPath, "usage.txt"))) ' else the guide stops on a message box
        Dim Guide As New FormUsageFactorGuide
        Guide.Show()
        Find(Of ListBox)(Guide, "ListBoxBuilding").SelectedItem = "Office"
        Find(Of ListBox)(Guide, "ListBoxRoom").SelectedItem = "Open-plan office"
        Find(Of ListBox)(Guide, "ListBoxControl").SelectedItem = "Presence control"
        ' The label shows the factor with a percent sign. After the button click the luminaire
        ' holds the plain number 85.
        Assert.Equal("85%", Find(Of Label)(Guide, "LabUsageFactorValue").Text)
        Assert.NotNull(Find(Of PictureBox)(Guide, "PictureBoxControlSystem").Image)
        Find(Of Button)(Guide, "BtnUseFactor").PerformClick()
        Assert.Equal(85, Lum.UsageFactorAsValue.ValueAsDouble)
    End Sub

    <Fact>
    Public Sub TheOperatingHoursFollowTheDaysAndAreWrittenIntoTheLuminaire()
        Dim Calc As New FormOperatingHoursCalc
        Calc.Show() ' no hours yet: 2500 h/year as 10 h/day, 5 days/week, 50 weeks/year
        Assert.Equal({"10", "250", "5", "50", "2500"}, {"TextHpDay", "TextDayspYear", "TextDayspWeek", "TextWeekspYear", "TextHpYear"}.Select(Function(N) Find(Of TextBox)(Calc, N).Text))
        ' Hours per day stay at 10, so the year becomes 10 × 200 = 2000 h. At 5 days a week, the
        ' weeks become 200 / 5 = 40.
        Find(Of TextBox)(Calc, "TextDayspYear").Text = "200"
        Assert.Equal({"2000", "40"}, {Find(Of TextBox)(Calc, "TextHpYear").Text, Find(Of TextBox)(Calc, "TextWeekspYear").Text})
        Find(Of Button)(Calc, "BtnInsertOperatingHours").PerformClick()
        Assert.Equal(2000, Lum.OperatingHours.ValueAsDouble)
    End Sub
End Class
