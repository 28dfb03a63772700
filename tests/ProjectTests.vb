Imports System.ComponentModel
Imports System.Reflection
Imports ZendaFen

''' <summary>The main window's jobs: projects, solutions and luminaires, their files and My luminaires.</summary>
Public Class ProjectTests
    Inherits UserFolderTest

    ''' <summary>
    ''' A fresh Root for each test, because xUnit makes a new instance per test.
    ''' </summary>
    ReadOnly R As New Root

    ''' <summary>A project as newProject, BtnCreateSolution and NewEmptyLuminaire build it.</summary>
    Private Function NewLuminaire() As Luminaire
        ' Replaces R.Project on every call. The values are the ones the life cycle cost test sums
        ' by hand.
        R.Project = New Project(R, New TreeNode("New project"))
        Dim Sol As New Solution(R, R.Project.Node.Nodes.Add("New luminaire solution"))
        Dim L As New Luminaire(R, Sol.Node.Nodes.Add("New luminaire type"))
        L.Manufacturer = "Acme" : L.Name = "Spot" : L.ArticleNumber = "A1"
        L.Price.Text = "100" : L.MaterialLaberCost.Text = "20" : L.NumberOfLuminairesAsString = "10"
        L.NumberOfLightSources.Text = "2" : L.LightSourcePrice.Text = "5" : L.TotalLoad.Text = "50"
        L.LightSourceLifeTime.Text = "8000" : L.OperatingHours.Text = "4000"
        L.ControlEquipmentCost.Text = "50" : L.OtherCosts.Text = "30"
        L.MaintenanceCost.Text = "4" : L.OperatingHoursBeforeMaintenance.Text = "4000"
        Return L
    End Function

    ''' <summary>Closes every modal dialog with Result, as a click on its button would, until stopped.</summary>
    Private Shared Function Answering(ByVal Result As DialogResult) As Windows.Forms.Timer
        ' The timer ticks on the UI thread every 100 ms. A modal dialog's own message loop keeps
        ' dispatching those ticks, and setting DialogResult on a modal form closes it. The caller
        ' must Stop the timer, or it keeps closing dialogs opened later.
        Dim Answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Answer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(M) M.Modal).ToList.ForEach(Sub(M) M.DialogResult = Result)
        Answer.Start()
        Return Answer
    End Function

    ''' <summary>
    ''' Two luminaires are compared through their saved XML, so every value SaveXML writes takes
    ''' part.
    ''' </summary>
    Private Function LuminaireXml(ByVal L As Luminaire) As String
        Dim Text As New StringWriter
        ' Disposing the XmlTextWriter flushes it into the StringWriter before ToString reads it.
        Using X As New Xml.XmlTextWriter(Text)
            L.SaveXML(X)
        End Using
        Return Text.ToString
    End Function

    <Fact>
    Public Sub NumbersAreCheckedGroupedAndGivenTheDecimalChar()
        Dim L As Luminaire = NewLuminaire()
        Dim D As String = R.DecimalChar
        ' Whole numbers get grouped by a space and one decimal in DecimalChar.
        L.Price.Text = "12345"
        Assert.Equal("12 345" & D & "0", L.Price.Text)
        L.NumberOfLuminairesAsString = "1234567"
        Assert.Equal("1 234 567", L.NumberOfLuminairesAsString)
        ' A sign, two separators, empty text and letters are each invalid, and the value reads as
        ' NaN.
        For Each Bad As String In {"-5", "1.2,3", "", "12a"}
            L.Price.Text = Bad
            Assert.False(L.Price.Valid, Bad)
            Assert.True(Double.IsNaN(L.Price.ValueAsDouble))
        Next
        L.Price.Text = "0"
        Assert.True(L.Price.Valid)
        ' Zero is a valid price but not a valid luminaire count, and an invalid count colours the
        ' luminaire's node.
        L.NumberOfLuminairesAsString = "0"
        Assert.False(L.NumberOfLuminairesAsValue.Valid)
        Assert.Equal(R.ColorInvalid, L.Node.BackColor)
    End Sub

    <Fact>
    Public Sub ProjectValidityFollowsTheEnabledFieldsAndColoursTheTree()
        NewLuminaire()
        Dim P As Project = R.Project
        Assert.True(P.IsValid)
        ' An invalid value in a disabled field does not count until the field is enabled.
        P.EnergyPriceInflation = "x"
        Assert.True(P.IsValid)
        P.EnergyPriceInflationEnabled = True
        Assert.False(P.IsValid)
        Assert.Equal(R.ColorInvalid, P.Node.BackColor)
        P.EnergyPriceInflation = "2"
        ' Cooling efficiency 0 is accepted while cooling is off.
        P.CoolingEfficiency.Text = "0"
        Assert.True(P.IsValid)
        P.CoolingEnergyEnabled = True
        Assert.False(P.IsValid)
        P.CoolingEfficiency.Text = "2.5"
        ' A calculation period of 0 is invalid with no field enabling it.
        P.CalculationPeriod.Text = "0"
        Assert.False(P.IsValid)
        P.CalculationPeriod.Text = "15"
        Assert.Equal(R.ColorValid, P.Node.BackColor)
    End Sub

    <Fact>
    Public Sub LifeCycleCostOfASmallProjectIsTheHandComputedSum()
        Dim L As Luminaire = NewLuminaire()
        Dim P As Project = R.Project
        P.AnnualInterest.Text = "5" : P.Inflation.Text = "2" : P.CalculationPeriod.Text = "2" : P.EnergyCost.Text = "0.1"
        ' Investment (100 + 2 * 5 + 20) * 10 + 50 + 30; energy 50 W * 4000 h * 10 = 2000 kWh at 0.1 a year,
        ' the second year worth 1.02 / 1.05; no light source change inside 2 years; one cleaning of 4 * 10.
        Dim Rate As Double = 1.02 / 1.05
        ' 1380 = 130 × 10 + 50 + 30. Energy per year is 2000 kWh × 0.1 = 200.
        Assert.Equal(1380, L.TotalInvestmentCost, 6)
        Assert.Equal(200 * (1 + Rate), L.TotalPresentEnergyCost, 6)
        Assert.Equal(0, L.TotalPresentLightSourceCost, 6)
        Assert.Equal(40 * Rate, L.TotalPresentMaintenanceCost, 6)
        ' 1380 + 200 + (200 + 40) × Rate: investment, the first year's energy, then the second
        ' year's energy and the cleaning at the discounted rate.
        Assert.Equal(1580 + 240 * Rate, L.Solution.TotalPresentCost, 6)
        L.NumberOfLuminairesAsString = "20"
        ' At 20 luminaires: investment 2 × 1300 + 80, energy 400 + 400 × Rate, cleaning 80 × Rate,
        ' which gives 480 × Rate in all.
        Assert.Equal(2 * 1300 + 80 + 480 * Rate + 400, L.Solution.TotalPresentCost, 6)
    End Sub

    <Fact>
    Public Sub SolutionsAndLuminairesAreCopiedPastedAndMarked()
        Dim L As Luminaire = NewLuminaire()
        Dim Sol As Solution = L.Solution
        Sol.Name = "LED" : Sol.Notes = "Hall" : Sol.Included = False
        ' The pasted luminaire starts on a node with empty text. Its XML must equal the source's
        ' XML.
        Dim Pasted As New Luminaire(R, Sol.Node.Nodes.Add(""))
        Pasted.Paste(L)
        Assert.Equal(LuminaireXml(L), LuminaireXml(Pasted))
        Dim Copy As New Solution(R, R.Project.Node.Nodes.Add(Sol.Node.Text))
        Copy.Paste(Sol)
        ' The copy holds two luminaire types: the original and the one pasted above.
        Assert.Equal({"LED", "Hall", "False", "2"}, {Copy.Name, Copy.Notes, CStr(Copy.Included), CStr(Copy.Node.Nodes.Count)})
        Assert.Equal(Sol.TotalPresentCost, Copy.TotalPresentCost, 6)
        ' Marking Copy as existing takes the mark from Sol, so the project keeps a single existing
        ' solution.
        Sol.Existing = True
        Copy.Existing = True
        Assert.False(Sol.Existing)
        Assert.Equal(Copy, R.Project.ExsistingSolution)
    End Sub

    <Fact>
    Public Sub AProjectSavedIsOpenedAgainWithAllItsValues()
        Dim L As Luminaire = NewLuminaire()
        Dim P As Project = R.Project
        P.ProjectName = "Office" : P.AnnualInterest.Text = "4" : P.Inflation.Text = "1.5" : P.CalculationPeriod.Text = "12"
        P.EnergyCost.Text = "0.2" : P.EnergyPriceInflationEnabled = True : P.EnergyPriceInflation = "2" : P.Co2Factor.Text = "0.5"
        P.CoolingEnergyEnabled = True : P.CoolingCoolingSystemUsageFactor.Text = "40" : P.CoolingEfficiency.Text = "3"
        P.WattagePerAreaEnabled = True : P.RoomArea.Text = "100" : P.WattagePerVolumeEnabled = True : P.WattagePerVolumeHeight.Text = "3"
        P.OurReferenceName.Text = "Kari" : P.YourReferenceEmail.Text = "ola@x.no" : P.YourLogo = New Bitmap(20, 10)
        P.Notes.Text = "Two" & vbCrLf & "lines" : P.UnitWattage.Text = "kW" : P.UnitCurrency.Text = "NOK"
        L.Solution.Existing = True : L.Solution.Notes = "Hall"
        L.ParasiticPowerEnabled = True : L.BallastChangesEnabled = True : L.BallastCost.Text = "20" : L.LightSourceIncluded = True
        ' Every saved value goes into one string, so a single equality compares the project before
        ' saving and after opening.
        Dim Fields As Func(Of Project, String) = Function(Q) String.Join("|", Q.ProjectName, Q.CreationDate.Text, Q.AnnualInterest.Text, Q.Inflation.Text,
            Q.CalculationPeriod.Text, Q.EnergyCost.Text, Q.EnergyPriceInflationEnabled, Q.EnergyPriceInflation, Q.Co2Factor.Text, Q.CoolingEnergyEnabled,
            Q.CoolingCoolingSystemUsageFactor.Text, Q.CoolingEfficiency.Text, Q.WattagePerAreaEnabled, Q.RoomArea.Text, Q.WattagePerVolumeEnabled,
            Q.WattagePerVolumeHeightEnabled, Q.WattagePerVolumeHeight.Text, Q.OurReferenceName.Text, Q.YourReferenceEmail.Text,
            Convert.ToBase64String(Q.YourLogoBuffer), Q.Notes.Text, Q.UnitWattage.Text, Q.UnitCurrency.Text, Q.Node.Nodes(0).Text,
            CType(Q.Node.Nodes(0).Tag, Solution).Existing, CType(Q.Node.Nodes(0).Tag, Solution).Notes, LuminaireXml(Q.Node.Nodes(0).Nodes(0).Tag))
        Dim Before As String = Fields(P)
        P.FilePath = Path.Combine(Config, "office.lcc")
        P.Save()

        ' Opening replaces R.Project with a new object marked as saved, rather than filling in the
        ' old one.
        Dim Open As New Root.OpenProject(R)
        Assert.True(Open.Open(P.FilePath))
        Assert.True(Open.SuccessfulOpen)
        Assert.True(Open.AllValuesLoaded, Open.Message)
        Assert.NotSame(P, R.Project)
        Assert.True(R.Project.Saved)
        Assert.Equal(Before, Fields(R.Project))
        Assert.Equal(20, R.Project.YourLogo.Width)
    End Sub

    <Fact>
    Public Sub AnOldTextProjectIsOpened()
        Dim FilePath As String = Path.Combine(Config, "old.lcc")
        ' Fields are split by >, < and |. The asserts below show that ^ in a text field becomes a
        ' line break.
        File.WriteAllText(FilePath, String.Join(vbCrLf, "Brisavik Life Cycle Cost Calculator project file", "File version: 1.08",
            "Project>Old>2008-01-02>5>2>15>0.7>0.3>Kari>1>2>k@x>Co>Dept>Road 1>0150 Oslo>a^b>W>NOK",
            "Solutions>7<T5<Existing-True|Included-False|new^lamps>",
            "lumArr>1<7<Acme<Line<L2<200<0<10<4<2<30<16000<6<1<3000<90<2<6000<5",
            "OutputParts>Project information|True<Cost diagram|False"))
        Assert.True(New Root.OpenProject(R).Open(FilePath))
        Dim P As Project = R.Project
        Assert.Equal({"Old", "15", "a" & vbCrLf & "b", "NOK"}, {P.ProjectName, P.CalculationPeriod.ValueAsDouble.ToString, P.Notes.Text, P.UnitCurrency.Text})
        Dim Sol As Solution = P.Node.Nodes(0).Tag
        Assert.Equal({"T5", "True", "False", "new" & vbCrLf & "lamps"}, {Sol.Name, CStr(Sol.Existing), CStr(Sol.Included), Sol.Notes})
        Dim L As Luminaire = Sol.Node.Nodes(0).Tag
        Assert.Equal({"Acme", "Line", "4", "90"}, {L.Manufacturer, L.Name, L.NumberOfLuminairesAsString, L.UsageFactorAsValue.ValueAsDouble.ToString})
        ' "Cost diagram|False" in OutputParts hides the life cycle cost diagram page.
        Assert.False(P.Pages(PageHead.PageType.PageLifeCycleCostDiagrams).Visible)
        Assert.True(P.Saved)
        ' Another file version is refused, and the open project stays.
        File.WriteAllText(FilePath, String.Join(vbCrLf, "Brisavik Life Cycle Cost Calculator project file", "File version: 1.07"))
        ' Refusing the file shows a dialog, which the timer answers with OK so the test does not
        ' block.
        Dim Answer As Windows.Forms.Timer = Answering(DialogResult.OK)
        Assert.False(New Root.OpenProject(R).Open(FilePath))
        Answer.Stop()
        Assert.Same(P, R.Project)
    End Sub

    <Fact>
    Public Sub ALuminaireFileMakesTheSameLuminaireAgain()
        Dim L As Luminaire = NewLuminaire()
        L.LightSourceName.Text = "T5 28 W" : L.UsageFactor = "80"
        Dim FilePath As String = Path.Combine(Config, "spot.lccl")
        L.SaveLuminaireFile(FilePath)
        ' Loading into the same solution adds a second luminaire node next to L.
        Assert.True(R.LoadLuminaireFile(FilePath, L.Solution.Node))
        Assert.Equal(2, L.Solution.Node.Nodes.Count)
        Assert.Equal(LuminaireXml(L), LuminaireXml(L.Solution.Node.LastNode.Tag))
        ' The node text is built from the count, manufacturer, name and article number.
        Assert.Equal("10 - Acme Spot A1", L.Solution.Node.LastNode.Text)
        ' A missing file returns False.
        Assert.False(R.LoadLuminaireFile(Path.Combine(Config, "none.lccl"), L.Solution.Node))
    End Sub

    <Fact>
    Public Sub MyLuminairesListsWhatWasSavedThere()
        Dim F As New FormPrg
        Dim L As Luminaire = NewLuminaire()
        Dim Menu As ToolStripMenuItem = GetType(FormPrg).GetProperty("CreateLuminaireFromMyDatabaseToolStripMenuItem", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(F)
        ' Calls the menu's Opening handler, which rebuilds the drop-down items.
        Dim Opening As Action = Sub() GetType(FormPrg).GetMethod("MenuCreateLuminaire_Opening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F, {F, New CancelEventArgs})
        Opening()
        ' With nothing saved, the drop-down holds two unnamed items and then EditDatabase, and the
        ' first item is disabled.
        Assert.Equal({"", "", "EditDatabase"}, Menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(I) I.Name))
        Assert.False(Menu.DropDownItems(0).Enabled)

        Assert.False(F.Root.MyDatabasePath.Contains("\"))
        Directory.CreateDirectory(Path.Combine(F.Root.MyDatabasePath, "Hall"))
        ' The file is named after the luminaire's FullName. After Opening, the subfolder is listed
        ' first, then the luminaire.
        L.SaveLuminaireFile(Path.Combine(F.Root.MyDatabasePath, L.FullName & ".lccl"))
        Opening()
        Assert.Equal({"Hall", "Acme - Spot A1", "", "Edit My luminaires..."}, Menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(I) I.Text))
        Assert.Equal("Luminaire", Menu.DropDownItems(1).Name)
        ' The luminaire item's Tag holds its file path, which LoadLuminaireFile accepts.
        Assert.True(R.LoadLuminaireFile(Menu.DropDownItems(1).Tag, L.Solution.Node))
        Assert.Equal(LuminaireXml(L), LuminaireXml(L.Solution.Node.LastNode.Tag))
    End Sub

    <Fact>
    Public Sub RemovingALuminaireTypeOrASolutionSelectsItsParent()
        ' The default FormPrg is shared with GuideTests, so newProject is called to start from a
        ' fresh project.
        Dim F As FormPrg = GuideTests.DefaultForm(Of FormPrg)()
        F.newProject()
        Dim Tree As TreeView = GuideTests.Find(Of TreeView)(F, "projTree")
        Dim Sol As New Solution(F.Root, Tree.Nodes(0).Nodes.Add("Solution"))
        Dim L As New Luminaire(F.Root, Sol.Node.Nodes.Add("Luminaire"))
        ' Answers Yes to the question RemoveTreeNode asks.
        Dim Answer As Windows.Forms.Timer = Answering(DialogResult.Yes)
        For Each Node As TreeNode In {L.Node, Sol.Node}
            Dim Parent As TreeNode = Node.Parent
            Tree.SelectedNode = Node
            ' The luminaire is removed first, then its solution, so the project ends with no
            ' children.
            Assert.True(F.RemoveTreeNode(Node))
            Assert.Same(Parent, Tree.SelectedNode)
        Next
        Answer.Stop()
        Assert.Empty(Tree.Nodes(0).Nodes)
    End Sub

    <Fact>
    Public Sub OtherCostsPerLuminaireAreTimesTheCountAndAMissingCountIsNoError()
        Dim F As FormPrg = GuideTests.DefaultForm(Of FormPrg)()
        F.newProject()
        Dim Tree As TreeView = GuideTests.Find(Of TreeView)(F, "projTree")
        Dim L As New Luminaire(F.Root, New Solution(F.Root, Tree.Nodes(0).Nodes.Add("Solution")).Node.Nodes.Add("Luminaire"))
        Tree.SelectedNode = L.Node
        Dim PerLuminaire As TextBox = GuideTests.Find(Of TextBox)(F, "TextOtherCostsPerLum")
        Dim Validate As Action = Sub() GetType(FormPrg).GetMethod("TextOtherCostsPerLum_Validating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F, {PerLuminaire, New CancelEventArgs})
        L.NumberOfLuminairesAsString = "4"
        ' The per-luminaire cost is multiplied by the count: 5 × 4 = 20.
        PerLuminaire.Text = "5"
        Validate()
        Assert.Equal(20, L.OtherCosts.ValueAsDouble)
        ' With no count, the product is marked invalid instead of raising an error.
        L.NumberOfLuminairesAsString = ""
        PerLuminaire.Text = "6"
        Validate()
        Assert.False(L.OtherCosts.Valid)
    End Sub
End Class
