''' <summary>The output window on a made-up project: two solutions (the first existing) of two luminaire
''' types each. Needs cupsd running with a PDF queue named doPDF as the default printer (.ci/run).</summary>
Public Class OutputTests
    Implements IDisposable

    ''' <summary>
    ''' VB runs field initializers in text order. Form must exist before Member reads Root from it,
    ''' and Project needs that Root.
    ''' </summary>
    ReadOnly Form As New FormOutput
    ReadOnly Root As Root = Member("Root")
    ReadOnly Project As New Project(Root, New TreeNode("Output test"))

    ''' <summary>
    ''' Tries a property first, then a field, with any visibility. If neither exists, GetField
    ''' returns Nothing and GetValue throws a NullReferenceException.
    ''' </summary>
    Function Member(ByVal Name As String) As Object
        Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim P As PropertyInfo = GetType(FormOutput).GetProperty(Name, Flags)
        Return If(P IsNot Nothing, P.GetValue(Form), GetType(FormOutput).GetField(Name, Flags).GetValue(Form))
    End Function

    Sub Click(ByVal Handler As String)
        ' Calls a non-public event handler by name, with the form as sender and empty event args,
        ' as a click would.
        GetType(FormOutput).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {Form, EventArgs.Empty})
    End Sub

    Public Sub New()
        Root.Project = Project
        Root.PayOffPageVisible = True
        Project.RoomArea.Text = "120"
        Project.WattagePerAreaEnabled = True
        For S As Integer = 0 To 1
            Dim Solution As New Solution(Root, Project.Node.Nodes.Add("Solution " & S))
            ' Only the first solution (S = 0) is the existing one.
            Solution.Existing = (S = 0)
            For L As Integer = 0 To 1
                Dim Lum As New Luminaire(Root, Solution.Node.Nodes.Add("Maker"))
                Lum.Name = "Type" & L
                ' The new solution costs 300 per luminaire instead of 100, but draws 32 W instead
                ' of 72 (72 − 40 × S). That gives a higher start and a slower cost growth, so the
                ' two curves cross in the pay-off test.
                Lum.Price.Text = CStr(100 + 200 * S) : Lum.MaterialLaberCost.Text = "40" : Lum.NumberOfLuminairesAsString = "10"
                Lum.NumberOfLightSources.Text = "2" : Lum.TotalLoad.Text = CStr(72 - 40 * S) : Lum.LightSourceLifeTime.Text = "12000"
                Lum.LightSourcePrice.Text = "8" : Lum.LightSourceReplacementCost.Text = "5" : Lum.OperatingHours.Text = "4000"
                Lum.MaintenanceCost.Text = "3" : Lum.OperatingHoursBeforeMaintenance.Text = "8000"
                Lum.BallastCost.Text = "20" : Lum.BallastReplacementCost.Text = "10" : Lum.BallastChangesEnabled = True
            Next
        Next
        ' All pages are made visible before Show, because Show runs the form's Load, which lists
        ' the pages. DoEvents then lets pending messages run.
        Project.SetVisibleStateForAllPages(True)
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test instance, so every test's form is closed.
        Form.Close()
    End Sub

    <Fact>
    Public Sub EveryPageTypeIsDrawnThroughPrintPage()
        Dim Heads As ArrayList = Member("PageHeadsToShow")
        Assert.Equal(Project.VisiblePages.Count, Heads.Count)
        ' Twelve distinct page types must be listed, so the print loop below draws each kind at
        ' least once.
        Assert.Equal(12, Heads.Cast(Of PageHead).Select(Function(H) H.Type).Distinct.Count)
        ' Printing starts from the first page head, whatever state Load left.
        GetType(FormOutput).GetField("CurrentPageHead", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, 0)
        Dim Pages As Integer = 0
        Dim More As Boolean = True
        While More
            Using Page As New Bitmap(827, 1169), G As Graphics = Graphics.FromImage(Page)
                ' A 827 × 1169 page whose margin box starts at (50, 80) and is 727 × 1039 wide,
                ' leaving 50 on the right and 50 at the bottom.
                Dim E As New PrintPageEventArgs(G, New Rectangle(50, 80, 727, 1039), New Rectangle(0, 0, 827, 1169), New PageSettings)
                GetType(FormOutput).GetMethod("OutputDoc_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {Form, E})
                More = E.HasMorePages
                Pages += 1
            End Using
        End While
        ' One printed page per page head: the handler must set HasMorePages exactly until the last
        ' head is drawn.
        Assert.Equal(Heads.Count, Pages)
        ' The form keeps the top of the margin box it was handed.
        Assert.Equal(80, Root.PrinterPaperRect.Y)
    End Sub

    <Fact>
    Public Sub CostGrowthStartsAtTheInvestmentAndCrossesTheExistingSolutionAtThePayOffTime()
        Dim Existing As Solution = Project.Node.Nodes(0).Tag
        Dim NewOne As Solution = Project.Node.Nodes(1).Tag
        ' Indices 0 to 100 are read below, so the array has at least 101 points.
        Dim Growth As Double() = NewOne.CostGrowthArray(100)
        Dim Old As Double() = Existing.CostGrowthArray(100)
        Assert.Equal(NewOne.TotalInvestmentCost, Growth(0))
        Assert.True(Growth(0) > Old(0))
        ' Scales the depreciation time onto the 100 steps of the calculation period and rounds up.
        ' For example, 3.2 years of 15 gives Ceiling(21.33) = 22. The new curve must still lie
        ' above the old one just before that step and below it at that step.
        Dim PayOff As Integer = CInt(Math.Ceiling(NewOne.DepreciationTime / Project.CalculationPeriod.ValueAsDouble * 100))
        Assert.InRange(PayOff, 1, 100)
        Assert.True(Growth(PayOff - 1) > Old(PayOff - 1) And Growth(PayOff) < Old(PayOff))
        ' Without interest and inflation, the energy curve ends at the energy cost of the whole period.
        Project.AnnualInterest.Text = "0" : Project.Inflation.Text = "0"
        ' The flags select which cost parts the curve holds. The comparison uses 6 decimal places.
        Assert.Equal(NewOne.TotalPresentEnergyCost, NewOne.CostGrowthArray(100, False, True, False, False, False).Last, 6)
    End Sub

    <Fact>
    Public Sub WithNoValidPageListedTheOutputWindowStillLoads()
        ' Only the pay-off page is listed, and with no existing solution it is not valid.
        Project.SetVisibleStateForAllPages(False)
        Project.Pages(PageHead.PageType.PagePayOffCalculation).Visible = True
        CType(Project.Node.Nodes(0).Tag, Solution).Existing = False
        ' The list is emptied before Load runs again, so whatever it holds afterwards was added by
        ' that Load.
        CType(Member("PageHeadsToShow"), ArrayList).Clear()
        Click("FormOutput_Load")
        Assert.Empty(CType(Member("PageHeadsToShow"), ArrayList))
    End Sub

    <Fact>
    Public Sub NegativeValuesAreGroupedWithoutASpaceAfterTheSign()
        ' The first element of FormatValue's result is the text. Commas become dots so the check
        ' does not depend on the decimal char. The thousands separator is a space, which -4650
        ' shows as "-4 650".
        Assert.Equal({"-585", "-4 650", "12 345.5"}, {-585, -4650, 12345.5}.Select(Function(V) Form.FormatValue(V, "EUR", False, 1)(0).Replace(",", ".")))
    End Sub

    <Fact>
    Public Sub EachPresetShowsItsPages()
        Dim Presets As ComboBox = Member("ComboOutputPresets")
        Dim Tree As TreeView = Member("TreePages")
        Presets.SelectedIndex = 1
        ' The tree shows one node for each visible page, so its count must follow each preset.
        Assert.Equal({"PageTitle", "PageCostGrowthComparison", "PageSolutionCostGrowth", "PageLuminaireCostGrowth"}, Project.VisiblePages.Cast(Of PageHead).Select(Function(H) H.Name).Distinct)
        Assert.Equal(Project.VisiblePages.Count, Tree.Nodes.Count)
        Presets.SelectedIndex = 0
        Assert.Equal(1 + 1 + 1 + 1 + 2 + 4, Project.VisiblePages.Count)
        Presets.SelectedIndex = 2
        Assert.Equal(10 + 2 + 4 + 1, Project.VisiblePages.Count)
    End Sub

    <Fact>
    Public Sub OutputPagesAreMovedRemovedAndAllAddedAgain()
        Dim Tree As TreeView = Member("TreePages")
        ' Second is the page at tree position 1. After moving up it is the first visible page.
        Dim Second As PageHead = Tree.Nodes(1).Tag
        Tree.SelectedNode = Tree.Nodes(1)
        Click("BtnPageMoveUp_Click")
        Assert.Same(Second, Project.VisiblePages(0))
        ' Removal acts on the selected node, which is still Second after the move.
        Click("BtnRemoveOutputPage_Click")
        Assert.False(Second.Visible)
        Assert.Equal(Project.VisiblePages.Count, Tree.Nodes.Count)
        Click("BtnAddAllPages_Click")
        Assert.True(Second.Visible)
    End Sub

    <Fact>
    Public Sub ZoomTakesListAndTypedValues()
        Dim Zoom As ComboBox = Member("ComboBoxZoom")
        Dim Preview As PrintPreviewControl = Member("PrintPreviewOutput")
        Zoom.SelectedItem = "50%"
        Assert.Equal(0.5, Preview.Zoom)
        Zoom.Text = "80"
        Assert.Equal(0.8, Preview.Zoom)
        Assert.Equal("80", Root.OutputZoom)
        ' Zero is refused and the last valid zoom, 0.8, stays.
        Zoom.Text = "0"
        Assert.Equal(0.8, Preview.Zoom)
    End Sub

    <Fact>
    Public Sub CreatePDFSendsTheListedPagesToThePDFPrinter()
        ' The job count is taken before and after the click. One more job means the listed pages
        ' went to the queue as a single job.
        Dim Jobs As Integer = PrinterJobs()
        Click("BtnCreatePDF_Click")
        Assert.Equal("doPDF", Root.PDFPrinter)
        Assert.Equal(Jobs + 1, PrinterJobs())
    End Sub

    Function PrinterJobs() As Integer
        ' "-W all" makes lpstat list completed jobs as well, so a job that has already finished is
        ' still counted.
        Dim Lpstat As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o doPDF") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim Lines As String = Lpstat.StandardOutput.ReadToEnd()
        Lpstat.WaitForExit()
        ' One output line per job. Empty output counts as 0.
        Return Lines.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function
End Class
