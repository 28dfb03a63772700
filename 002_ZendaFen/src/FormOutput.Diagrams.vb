' Draws the diagram pages of the printed report, each writer painting onto the Graphics of a
' PrintPageEventArgs inside the given PageArea. PageLifeCycleCostDiagrams and
' PageCO2EmmitionDiagrams draw bar charts, one column per valid included solution, each scaled
' against the largest value across the solutions. The cost-growth and ballast pages share one
' path. DrawLineDiagramAxes writes the heading and axes and returns the plot rectangle.
' DrawDiagramLine then maps each sampled curve into that rectangle and adds a legend row, with
' colours from CostColour. Fonts, line heights, brushes and formatting helpers are members of the
' class.
#Region " Imports "

Imports ZendaFen.CustomTools
Imports System.Drawing.Drawing2D


#End Region

Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

#Region " Fields "

#End Region

#Region " Methods "

#Region " Page writers "

    ''' <summary>
    ''' Draws one stacked bar per valid included solution, split into seven cost kinds, with an
    ''' icon-and-label legend column on the left. Every segment is scaled against the largest
    ''' TotalPresentCost, so the most expensive solution fills BarSize.Height and the others are
    ''' shorter in proportion.
    ''' </summary>
    Public Function PageLifeCycleCostDiagrams(ByVal Project As LCCclass.Project, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean

        Dim ValidSolutionList As ArrayList = Project.GetValidIncludedSolutions
        Dim DiagramArea As Drawing.RectangleF
        Dim BarArea As Drawing.RectangleF
        Dim BarSize As Drawing.SizeF

        Dim FontDiagramBar As Drawing.Font
        Dim FormatDiagramBar As Drawing.StringFormat = New Drawing.StringFormat
        FormatDiagramBar.LineAlignment = Drawing.StringAlignment.Center
        Dim FormatDiagramHeading As Drawing.StringFormat = New Drawing.StringFormat
        FormatDiagramHeading.Trimming = Drawing.StringTrimming.EllipsisCharacter
        FormatDiagramHeading.Alignment = Drawing.StringAlignment.Center
        FormatDiagramHeading.LineAlignment = Drawing.StringAlignment.Far

        Dim Location As System.Drawing.PointF = PageArea.Location
        Location.Y += 50

        BarSize = New Drawing.SizeF(60, PageArea.Height - 200)

        Dim FormatMax As New StringFormat
        FormatMax.Alignment = StringAlignment.Center
        FormatMax.LineAlignment = StringAlignment.Center

        FontDiagramBar = New Drawing.Font("Arial", 2.7!, FontStyle.Bold, GraphicsUnit.Millimeter)
        ' The legend column takes two of Count + 2 equal shares of the page width, and each legend
        ' row is two lines high. Example: width 1030 and 3 solutions give (1030 - 30) / 5 * 2 =
        ' 400.
        DiagramArea = New Drawing.RectangleF(Location.X + 30, Location.Y + 600, Math.Round((PageArea.Width - 30) / (ValidSolutionList.Count + 2) * 2), LineHeight * 2)
        ' The 18 x 15 icon is centred vertically in the first legend row and placed 25 units left
        ' of the label text.
        BarArea = New Drawing.RectangleF(DiagramArea.X, DiagramArea.Y, 18, 15)
        BarArea.Y = DiagramArea.Y + DiagramArea.Height / 2 - BarArea.Height / 2
        BarArea.X = BarArea.X - 25

        Dim MaxCost As Double = 0
        For Each Solution As LCCclass.Solution In ValidSolutionList
            If Solution.TotalPresentCost(Double.NaN) > MaxCost Then MaxCost = Solution.TotalPresentCost(Double.NaN)
        Next

        e.Graphics.DrawString(Root.Translate("Life cycle cost diagrams"), FontHeading1, Drawing.Brushes.Black, New Drawing.RectangleF(Location.X, Location.Y, PageArea.Width, 30), FormatHeading)
        Location.Y += 40
        ' The icon indexes 0 to 6 match the positions in ValueList, so a legend icon and a bar
        ' segment of the same kind use the same image. Icons and labels are drawn in two separate
        ' passes and each advances by one row, so their enable conditions must stay in step.
        e.Graphics.DrawImage(ImageListCostDiagrams.Images(0), BarArea)

        BarArea.Y += DiagramArea.Height
        If Project.CoolingEnergyEnabled = True Then
            e.Graphics.DrawImage(ImageListCostDiagrams.Images(1), BarArea)
            BarArea.Y += DiagramArea.Height

        End If
        If Project.ParasiticPowerEnabledForVisibleSolutions = True Then
            e.Graphics.DrawImage(ImageListCostDiagrams.Images(2), BarArea)
            BarArea.Y += DiagramArea.Height
        End If

        e.Graphics.DrawImage(ImageListCostDiagrams.Images(3), BarArea)
        BarArea.Y += DiagramArea.Height
        e.Graphics.DrawImage(ImageListCostDiagrams.Images(4), BarArea)
        BarArea.Y += DiagramArea.Height

        If Project.BallastChangesEnabledForVisibleSolutions = True Then
            e.Graphics.DrawImage(ImageListCostDiagrams.Images(5), BarArea)
            BarArea.Y += DiagramArea.Height
        End If

        e.Graphics.DrawImage(ImageListCostDiagrams.Images(6), BarArea)
        BarArea.Y += DiagramArea.Height

        ' The label pass repeats the icon conditions. With parasitic power enabled, icons 2 and 3
        ' both appear, so two energy rows are written here instead of one.
        e.Graphics.DrawString(Root.Translate("Total investment cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
        DiagramArea.Y += DiagramArea.Height

        If Project.CoolingEnergyEnabled = True Then
            e.Graphics.DrawString(Root.Translate("Total present cooling energy cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
            DiagramArea.Y += DiagramArea.Height
        End If

        If Project.ParasiticPowerEnabledForVisibleSolutions = True Then
            e.Graphics.DrawString(Root.Translate("Total present energy cost for parasitic power"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
            DiagramArea.Y += DiagramArea.Height
            e.Graphics.DrawString(Root.Translate("Total present energy cost (excl. parasitic power)"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
            DiagramArea.Y += DiagramArea.Height
        Else
            e.Graphics.DrawString(Root.Translate("Total present energy cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
            DiagramArea.Y += DiagramArea.Height
        End If

        e.Graphics.DrawString(Root.Translate("Total present light source cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
        DiagramArea.Y += DiagramArea.Height

        If Project.BallastChangesEnabledForVisibleSolutions = True Then
            e.Graphics.DrawString(Root.Translate("Total present ballast cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
            DiagramArea.Y += DiagramArea.Height
        End If

        e.Graphics.DrawString(Root.Translate("Total present maintenance cost"), FontHeading3, Drawing.Brushes.Black, DiagramArea, FormatDiagramBar)
        DiagramArea.Y += DiagramArea.Height

        For Sl As Integer = 0 To ValidSolutionList.Count - 1
            Dim Solution As LCCclass.Solution = ValidSolutionList(Sl)
            ' Positions 0 to 6 are investment, cooling, parasitic, energy, light source, ballast
            ' and maintenance, which match the image indexes used for the legend and the segments.
            Dim ValueList As Double() = New Double() {Solution.TotalInvestmentCost, Solution.TotalPresentCoolingEnergyCost, Solution.TotalPresentParasiticEnergyCost, Solution.TotalPresentEnergyCost(False, False), Solution.TotalPresentLightSourceCost(Double.NaN), Solution.TotalPresentBallastCost(Double.NaN), Solution.TotalPresentMaintenanceCost(Double.NaN)}

            ' The space right of the legend is split evenly between the solutions. Example: Right
            ' 1030, legend right edge 430 and 3 solutions give columns 200 wide, starting at 430,
            ' 630 and 830.
            Dim GridArea As New Drawing.RectangleF(DiagramArea.Right + Math.Round((PageArea.Right - DiagramArea.Right) / ValidSolutionList.Count) * Sl, PageArea.Y + 130, Math.Round((PageArea.Right - DiagramArea.Right) / ValidSolutionList.Count), BarSize.Height)
            Dim CostBarArea As New Drawing.RectangleF(GridArea.X + GridArea.Width / 2 - BarSize.Width / 2, GridArea.Y, BarSize.Width, BarSize.Height)

            Dim NameArea As New Drawing.SizeF(GridArea.Width, 45)
            ' The name font is reduced until the name fits the 45-unit box above the column.
            Dim NameFont As Drawing.Font = getSizeRegulatedFont(e, Solution.Name, FontHeading2, NameArea, 2.5)

            e.Graphics.DrawString(Solution.Name, NameFont, Drawing.Brushes.Black, New Drawing.RectangleF(GridArea.X, GridArea.Y - 50, GridArea.Width, 45), FormatDiagramHeading)

            For Cost As Integer = 0 To ValueList.Length - 1
                ' Index runs backwards, so maintenance is stacked at the bottom and investment on
                ' top.
                Dim Index As Integer = ValueList.Length - 1 - Cost
                ' Every segment except the top one is 2 units taller, and each later segment is
                ' moved up by its height minus 2. Neighbours overlap by 2, and the stack still
                ' rises by the sum of the rounded scaled values. Example: BarSize.Height 800,
                ' MaxCost 1000, maintenance 250 gives 200 + 2 = 202.
                If Cost = ValueList.Length - 1 Then
                    CostBarArea.Height = Math.Round(ValueList(Index) / MaxCost * BarSize.Height)
                Else
                    CostBarArea.Height = Math.Round(ValueList(Index) / MaxCost * BarSize.Height) + 2
                End If

                ' The first segment sits on the grid bottom. Each later segment's top is placed
                ' Height - 2 above the previous top, which covers the previous segment's extra 2
                ' units.
                If Cost = 0 Then
                    CostBarArea.Y = GridArea.Bottom - CostBarArea.Height
                Else
                    CostBarArea.Y -= CostBarArea.Height - 2
                End If

                ' A kind whose scaled height rounds to 0 ends with height 2. It is neither drawn
                ' nor does it move the stack, because Y shifts by 2 - 2 = 0.
                If CostBarArea.Height > 2 Then
                    e.Graphics.DrawImage(ImageListCostDiagrams.Images(Index), CostBarArea)
                    ' The percentage is the kind's share of its own solution's total, not of
                    ' MaxCost, and it is written only when the segment is tall enough to hold the
                    ' text. Example: 250 of 1000 prints 25.0%.
                    If CostBarArea.Height > 15 Then
                        e.Graphics.DrawString(FormatValue(ValueList(Index) / Solution.TotalPresentCost(Double.NaN) * 100, "%", False, 1, 1, False, "", "")(0) & "%", FontDiagramBar, Drawing.Brushes.White, CostBarArea, FormatMax)
                    End If
                End If
            Next

        Next

    End Function


    ''' <summary>
    ''' Draws one bar per solution for its yearly energy consumption, scaled to the largest value,
    ''' with its CO2 amount under it. A table follows with energy, CO2 factor and CO2 per year for
    ''' each solution.
    ''' </summary>
    Public Function PageCO2EmmitionDiagrams(ByVal Project As LCCclass.Project, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean

        Dim ValidSolutionList As ArrayList = Project.GetValidIncludedSolutions

        Dim FormatDiagramHeading As Drawing.StringFormat = New Drawing.StringFormat
        FormatDiagramHeading.Trimming = Drawing.StringTrimming.EllipsisCharacter
        FormatDiagramHeading.Alignment = Drawing.StringAlignment.Center
        FormatDiagramHeading.LineAlignment = Drawing.StringAlignment.Far

        Dim Location As Drawing.PointF = PageArea.Location
        Location.Y += 50

        Dim BarSize As New Drawing.SizeF(160, PageArea.Height - 420)

        Dim FormatMax As StringFormat = New StringFormat
        FormatMax.Alignment = StringAlignment.Center
        FormatMax.LineAlignment = StringAlignment.Center

        Dim FontMax As Drawing.Font = New Drawing.Font("Arial", 3.2!, FontStyle.Bold, GraphicsUnit.Millimeter)

        ' The same EnergyConsumptionPerYear(True, True) value drives the bar height, the
        ' percentage and the CO2 amount, so MaxCo2 scales all three.
        Dim MaxCo2 As Double = 0
        For S As Integer = 0 To ValidSolutionList.Count - 1
            Dim Solution As LCCclass.Solution = ValidSolutionList(S)
            Dim Co2Emission As Double = Solution.EnergyConsumptionPerYear(True, True)
            If Co2Emission > MaxCo2 Then MaxCo2 = Co2Emission
        Next

        ' Write diagram header...

        e.Graphics.DrawString(Root.Translate("CO2 emission diagram").Replace("2", " "), FontHeading1, Drawing.Brushes.Black, New Drawing.RectangleF(Location.X, Location.Y, PageArea.Width, 30), FormatHeading)
        ' Text up to the first "2" of the translated heading is measured to find where the
        ' subscript goes. The translation must contain a "2", because IndexOf returns -1 otherwise
        ' and Remove does not accept it.
        Dim FirstTextCo2 As String = Root.Translate("CO2 emission diagram").Remove(Root.Translate("CO2 emission diagram").IndexOf("2"), Root.Translate("CO2 emission diagram").Length - Root.Translate("CO2 emission diagram").IndexOf("2")) 'Heading before the 2 in CO2 
        Dim TextSize As Drawing.SizeF = e.Graphics.MeasureString(FirstTextCo2, FontHeading1)
        Dim TextEndPoint As Integer = TextSize.Width + Location.X
        Dim FontHeading1Sub As Drawing.Font = New Drawing.Font(FontHeading1.FontFamily, 3, FontStyle.Bold, GraphicsUnit.Millimeter) 'Font for writing the 2 in CO2, to write it small and indexed
        ' The full heading was drawn with its "2" blanked out. A smaller "2" is drawn here,
        ' lowered by 18 units and pulled 5 units left, so it reads as a subscript.
        e.Graphics.DrawString("2", FontHeading1Sub, Drawing.Brushes.Black, TextEndPoint - 5, Location.Y + 18)  'Writes the 2 of CO2 in diagram heading 
        Location.Y += 50

        ' Write diagrams...

        For Sl As Integer = 0 To ValidSolutionList.Count - 1
            Dim Solution As LCCclass.Solution = ValidSolutionList(Sl)
            Dim ValueList As Double() = New Double() {Solution.TotalInvestmentCost, Solution.TotalPresentEnergyCost(True, True), Solution.TotalPresentLightSourceCost(Double.NaN), Solution.TotalPresentMaintenanceCost(Double.NaN)}

            ' Here the columns share the whole page width, unlike the cost diagram page, which
            ' reserves a legend column.
            Dim GridArea As New Drawing.RectangleF(PageArea.X + Math.Round(PageArea.Width / ValidSolutionList.Count) * Sl, PageArea.Y + 150, Math.Round(PageArea.Width / ValidSolutionList.Count), BarSize.Height)
            Dim Co2BarArea As New Drawing.RectangleF(GridArea.X + Math.Round(GridArea.Width / 2 - BarSize.Width / 2), GridArea.Y, BarSize.Width, BarSize.Height)

            ' The bar is shortened in proportion and moved down by the same amount, so all bars
            ' share a baseline. Example: height 600 and a value half of MaxCo2 give a 300-unit bar
            ' starting 300 units lower.
            Co2BarArea.Height = Math.Round(Solution.EnergyConsumptionPerYear(True, True) / MaxCo2 * BarSize.Height)
            Co2BarArea.Y += BarSize.Height - Co2BarArea.Height

            e.Graphics.DrawString(Solution.Name, FontHeading2, Drawing.Brushes.Black, New Drawing.RectangleF(GridArea.X, GridArea.Y - 50, GridArea.Width, 45), FormatDiagramHeading)

            e.Graphics.DrawImage(My.Resources.DiagramCO2, Co2BarArea)

            ' The percentage is relative to the largest solution, so that solution shows 100 %.
            e.Graphics.DrawString(Root.AddDecimal(Math.Round(Solution.EnergyConsumptionPerYear(True, True) / MaxCo2 * 100, 1)) & " %", FontMax, Drawing.Brushes.White, Co2BarArea, FormatMax)

            Dim Co2FactorTextSize As Drawing.SizeF = e.Graphics.MeasureString("Kg CO2/" & Root.Translate("year"), FontUnit)
            ' Co2FactorTextHeight holds the measured width of the unit text.
            Dim Co2FactorTextHeight As Integer = Co2FactorTextSize.Width

            ' The yearly amount is the consumption divided by 1000 and multiplied by the CO2
            ' factor. Example: 5000 / 1000 * 0.5 gives 2.5 Kg CO2 per year.
            WriteValueCenterd(FormatValue(Solution.EnergyConsumptionPerYear(True, True) / 1000 * Project.Co2Factor.ValueAsDouble, "Kg CO2/" & Root.Translate("year"), False, 0, 0, True, "", ""), Co2FactorTextHeight, New Drawing.Point(Co2BarArea.Left + Math.Round(Co2BarArea.Width / 2), Co2BarArea.Bottom + 5), LineHeight, Drawing.Brushes.Black, e)
        Next

        ' Write values per year

        Dim Co2DiagramArea As New Drawing.SizeF(Math.Round(2 * PageArea.Width / (2 + ValidSolutionList.Count)), 20)
        ' The table's label column takes two of Count + 2 shares of the page width, and the rest
        ' is split evenly between the solutions.
        Dim SolutionGridArea As New Drawing.SizeF(Math.Round((PageArea.Width - Co2DiagramArea.Width) / ValidSolutionList.Count), 20)

        Location.X = PageArea.X
        ' The table starts 180 units below the top of the page plus the bar height, which places
        ' it under the bars and their value texts.
        Location.Y = PageArea.Y + BarSize.Height + 180

        Dim CurrentLocation = New Drawing.Point(Math.Round(Location.X), Math.Round(Location.Y))

        Dim UnitList() As String = {Project.UnitCurrency.Text & "/" & Root.Translate("year"), Project.UnitWattage.Text & "/" & Root.Translate("year"), "Kg CO2/" & Root.Translate("year")}
        ' UnitWidth is measured from all three unit strings and passed to every WriteColumnValue
        ' in the solution columns, so their values share one unit width.
        Dim UnitSize As Drawing.SizeF = MeasureString(UnitList, FontUnit, 300, e)
        Dim UnitWidth As Integer = UnitSize.Width

        Dim FormatCo2 As Drawing.StringFormat = New Drawing.StringFormat
        FormatCo2.Trimming = Drawing.StringTrimming.EllipsisCharacter
        FormatCo2.Alignment = Drawing.StringAlignment.Center
        FormatCo2.LineAlignment = Drawing.StringAlignment.Far

        CurrentLocation.Y += 10
        e.Graphics.DrawString(Root.Translate("Total CO2 emission/year"), FontHeading2, Drawing.Brushes.Black, New Drawing.RectangleF(CurrentLocation, New Drawing.SizeF(Co2DiagramArea.Width, LargeLineHeight)), FormatHeading)
        CurrentLocation.Y += LargeLineHeight
        e.Graphics.DrawString(Root.Translate("Total energy consumption/year"), FontNormal, Drawing.Brushes.Black, New Drawing.RectangleF(CurrentLocation, New Drawing.SizeF(Co2DiagramArea.Width, LineHeight)), FormatHeading)
        CurrentLocation.Y += LineHeight
        e.Graphics.DrawString("CO2 " & Root.Translate("factor"), FontNormal, Drawing.Brushes.Black, New Drawing.RectangleF(CurrentLocation, New Drawing.SizeF(Co2DiagramArea.Width, LineHeight)), FormatHeading)
        Dim BarSizeWattageSize As Drawing.SizeF = e.Graphics.MeasureString("Kg CO2/K" & Project.UnitWattage.Text & "h", FontUnit)
        ' The CO2 factor belongs to the project, so its value is written once in the label column
        ' rather than per solution.
        WriteColumnValue(FormatValue(Project.Co2Factor.ValueAsDouble, "Kg CO2/K" & Project.UnitWattage.Text & "h", False, -1, 0, True, "", ""), BarSizeWattageSize.Width, New Drawing.RectangleF(PageArea.X, CurrentLocation.Y, Co2DiagramArea.Width, LineHeight), Drawing.Brushes.Black, e, FontValue)

        CurrentLocation.Y += 30
        e.Graphics.DrawString(Root.Translate("Total CO2 emission/year"), FontHeading3, Drawing.Brushes.Black, New Drawing.RectangleF(CurrentLocation, New Drawing.SizeF(Co2DiagramArea.Width, LineHeight)), FormatHeading)

        CurrentLocation.Y += 30

        For Sl As Integer = 0 To ValidSolutionList.Count - 1

            Dim Solution As LCCclass.Solution = ValidSolutionList(Sl)

            ' Each solution column restarts from Location and steps down on its own rows,
            ' independently of CurrentLocation.
            Dim SolutionLocation As New Drawing.Point(Math.Round(Location.X), Math.Round(Location.Y))

            SolutionLocation.X += Co2DiagramArea.Width + (SolutionGridArea.Width * Sl)
            SolutionLocation.Y += 10

            ' The name box is shifted by LargeLineHeight - HeadingHeight. With FormatCo2 aligning
            ' text to the bottom, the name ends on the same line as the left heading.
            SolutionLocation.Y += (LargeLineHeight - HeadingHeight)

            e.Graphics.DrawString(Solution.Name, FontSolution, Drawing.Brushes.Black, New Drawing.RectangleF(SolutionLocation, New Drawing.SizeF(SolutionGridArea.Width, HeadingHeight)), FormatCo2)

            SolutionLocation.Y += HeadingHeight
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True), Project.UnitEnergyConsumption, True, 2, 1, True, "", ""), UnitWidth, New Drawing.RectangleF(SolutionLocation, New Drawing.SizeF(SolutionGridArea.Width, LineHeight)), Drawing.Brushes.Black, e, FontValue)

            ' The CO2 factor row has no per-solution value, so it is skipped before moving on to
            ' the total row.
            SolutionLocation.Y += LineHeight

            SolutionLocation.Y += LargeLineHeight
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True) / 1000 * Project.Co2Factor.ValueAsDouble, "Kg CO2/" & Root.Translate("year"), False, 0, 0, True, "", ""), UnitWidth, New Drawing.RectangleF(SolutionLocation, New Drawing.SizeF(SolutionGridArea.Width, LineHeight)), Drawing.Brushes.Black, e, FontHeading3)

            SolutionLocation.Y += 30
        Next

    End Function

    ''' <summary>
    ''' Cost growth of one solution over the calculation period, stacked by cost kind: each line
    ''' adds one kind to the line below, so the top line is the total.
    ''' </summary>
    Public Function PageSolutionCostGrowth(ByVal Solution As LCCclass.Solution, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean
        ' Kind switches on cost kinds cumulatively through the flags after True. Example: Kind 2
        ' passes True, True, True, False, False, and Kind 4 switches on all of them.
        Return PageCostGrowth(Root.Translate("Solution cost growth") & " - " & Solution.Name, Function(Kind) Solution.CostGrowthArray(100, True, Kind > 0, Kind > 1, Kind > 2, Kind > 3), e, PageArea)
    End Function

    Public Function PageLuminaireCostGrowth(ByVal Luminaire As LCCclass.Luminaire, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean
        Return PageCostGrowth(Root.Translate("Luminaire cost growth") & " - " & Luminaire.GetAnyName, Function(Kind) Luminaire.CostGrowthArray(100, True, Kind > 0, Kind > 1, Kind > 2, Kind > 3), e, PageArea)
    End Function

    ''' <summary>
    ''' CostGrowth(Kind) gives the growth of the cost kinds 0 to Kind (investment, energy, light
    ''' source, ballast, maintenance). A kind that adds nothing, such as ballast when no ballast
    ''' changes are enabled, gets no line of its own.
    ''' </summary>
    Function PageCostGrowth(ByVal Heading As String, ByVal CostGrowth As Func(Of Integer, Double()), ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean
        Dim Names() As String = {"Investment cost", "Energy cost", "Light source cost", "Ballast cost", "Maintenance cost"}
        ' The period and the currency unit come from Root.Project, not from an argument, so they
        ' must belong to the project being printed.
        Dim Period As Double = Root.Project.CalculationPeriod.ValueAsDouble
        ' The Kind 4 curve includes every cost kind and lies on top, so its peak sets the Y scale
        ' for all lines.
        Dim MaxCost As Double = CostGrowth(4).Max
        Dim Area As Drawing.Rectangle = DrawLineDiagramAxes(Heading, Period, Root.Translate("year"), MaxCost, Root.Project.UnitCurrency.Text, e, PageArea)
        Dim Previous As Double() = Nothing
        Dim Row As Integer = 0
        For Kind As Integer = 0 To 4
            Dim Values As Double() = CostGrowth(Kind)
            ' An unchanged curve means the kind added nothing, so it is skipped. Row counts only
            ' the lines drawn, which keeps the legend free of gaps. Example: with ballast off,
            ' Kind 3 equals Kind 2 and maintenance takes legend row 3.
            If Previous Is Nothing OrElse Not Values.SequenceEqual(Previous) Then
                ' CostGrowthArray spreads its Samples + 1 values over the period in equal steps.
                DrawDiagramLine(Area, Values, Period / (Values.Length - 1), Period, MaxCost, CostColour(Kind), Root.Translate(Names(Kind)), Row, e)
                Row += 1
            End If
            Previous = Values
        Next
    End Function

    ''' <summary>
    ''' Total cost growth of every valid included solution. Against an existing solution, the
    ''' time each other solution becomes the cheaper one (DepreciationTime) is marked by a dashed
    ''' line and written in its legend entry.
    ''' </summary>
    Public Function PageCostGrowthComparison(ByVal Project As LCCclass.Project, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean
        Dim Period As Double = Project.CalculationPeriod.ValueAsDouble
        Dim Solutions As ArrayList = Project.GetValidIncludedSolutions
        Dim Curves As New List(Of Double())
        For Each Solution As LCCclass.Solution In Solutions
            ' Each curve has 101 points, so the X step below is Period / 100. Example: a 20-year
            ' period gives 0.2 years per point.
            Curves.Add(Solution.CostGrowthArray(100))
        Next
        ' Enumerable.Max needs at least one solution, because it throws on an empty Curves list.
        Dim MaxCost As Double = Curves.Max(Function(Curve) Curve.Max)
        Dim Area As Drawing.Rectangle = DrawLineDiagramAxes(Root.Translate("Cost growth comparison"), Period, Root.Translate("year"), MaxCost, Project.UnitCurrency.Text, e, PageArea)
        For Sl As Integer = 0 To Solutions.Count - 1
            Dim Solution As LCCclass.Solution = Solutions(Sl)
            Dim Name As String = Solution.Name
            ' Pay-off times are shown only when the project has an existing solution, and never
            ' for the existing solution itself.
            If Project.HasExisting And Not Solution.Existing Then
                Dim PayOff As Double = Solution.DepreciationTime
                Name &= " - " & Root.Translate("Pay-Off time") & ": " & FormatValue(PayOff, "", False, 1, 1)(0) & " " & Root.Translate("year")
                ' The pay-off time is mapped onto the X axis like a curve point. Example: Period
                ' 20, PayOff 5, Area.X 170 and width 900 give X = 170 + 5 / 20 * 900 = 395.
                Dim X As Single = Area.X + PayOff / Period * Area.Width
                ' An infinite DepreciationTime gets no dashed line, but the legend still carries
                ' its formatted value.
                If Not Double.IsInfinity(PayOff) Then e.Graphics.DrawLine(New Pen(CostColour(Sl), 1) With {.DashStyle = DashStyle.Dash}, X, Area.Y, X, Area.Bottom)
            End If
            ' Both the colour and the legend row follow the solution index, so colours repeat
            ' after five solutions.
            DrawDiagramLine(Area, Curves(Sl), Period / (Curves(Sl).Length - 1), Period, MaxCost, CostColour(Sl), Name, Sl, e)
        Next
    End Function

    ''' <summary>
    ''' Share of the luminaire type's ballasts still working after a number of operating hours,
    ''' from BallastLifeCurve up to its last point.
    ''' </summary>
    Public Function PageLuminaireBallastLossDiagram(ByVal Luminaire As LCCclass.Luminaire, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Boolean
        ' The X range is the maximum ballast lifetime multiplied by the lifetime value, and it is
        ' sampled in 100 equal steps.
        Dim MaxHours As Double = Luminaire.BallastMaximumLifeTime * Luminaire.BallastLifeTimeWith10Reduction.ValueAsDouble
        Dim Survivors(100) As Double
        For i As Integer = 0 To 100
            ' Sample i is taken at i percent of MaxHours, and the survivor factor is turned into a
            ' percentage. Example: MaxHours 50000 puts sample 10 at 5000 hours.
            Survivors(i) = Luminaire.BallastSurvivorFactor(i * MaxHours / 100) * 100
        Next
        Dim Area As Drawing.Rectangle = DrawLineDiagramAxes(Root.Translate("Ballast loss diagram") & " - " & Luminaire.GetAnyName, MaxHours, Root.Translate("hours"), 100, "%", e, PageArea)
        ' The Y axis is fixed at 100 %, and the line uses the ballast colour through
        ' CostColour(3).
        DrawDiagramLine(Area, Survivors, MaxHours / 100, MaxHours, 100, CostColour(3), Root.Translate("Working ballasts"), 0, e)
    End Function

    ''' <summary>
    ''' Writes the page heading and the axes of a line diagram over the upper half of the page,
    ''' and returns the diagram rectangle.
    ''' </summary>
    Function DrawLineDiagramAxes(ByVal Heading As String, ByVal MaxX As Double, ByVal LabelX As String, ByVal MaxY As Double, ByVal LabelY As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Drawing.Rectangle) As Drawing.Rectangle
        ' The heading font is reduced to fit one 30-unit line across the page width.
        e.Graphics.DrawString(Heading, getSizeRegulatedFont(e, Heading, FontHeading1, New SizeF(PageArea.Width, 30), 4), Brushes.Black, New RectangleF(PageArea.X, PageArea.Y + 50, PageArea.Width, 30), FormatHeading)
        ' The plot area is inset 70 units on the left and 30 on the right, starts 150 units down
        ' and takes half the page height. Integer division keeps the height a whole number.
        Dim Area As New Drawing.Rectangle(PageArea.X + 70, PageArea.Y + 150, PageArea.Width - 100, PageArea.Height \ 2)
        DrawDiagramMarkings(Area, 10, MaxX, LabelX, 5, MaxY, LabelY, e)
        Return Area
    End Function

    ''' <summary>
    ''' Draws Values, value i at X = i * StepX, as a line in the diagram area, and its legend entry
    ''' in row Row below the diagram.
    ''' </summary>
    Sub DrawDiagramLine(ByVal Area As Drawing.Rectangle, ByVal Values As Double(), ByVal StepX As Double, ByVal MaxX As Double, ByVal MaxY As Double, ByVal Colour As Color, ByVal Name As String, ByVal Row As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim LinePen As New Pen(Colour, 2)
        Dim Points(Values.Length - 1) As PointF
        For i As Integer = 0 To Values.Length - 1
            ' X is the sample's time as a share of MaxX, and Y is measured up from the bottom edge
            ' because page Y grows downwards. Example: value 50 of MaxY 100 in a 400-high area
            ' sits 200 above Area.Bottom.
            Points(i) = New PointF(Area.X + i * StepX / MaxX * Area.Width, Area.Bottom - Values(i) / MaxY * Area.Height)
        Next
        e.Graphics.DrawLines(LinePen, Points)
        ' Legend entries start 50 units below the plot and use one line per Row, each with a
        ' 25-unit sample of the line's pen and the name 35 units to the right.
        Dim LegendY As Integer = Area.Bottom + 50 + Row * LineHeight
        e.Graphics.DrawLine(LinePen, Area.X, LegendY, Area.X + 25, LegendY)
        e.Graphics.DrawString(Name, FontNormal, Brushes.Black, Area.X + 35, LegendY, FormatVerticalAlignCenter)
    End Sub

    ''' <summary>Colour of cost kind Index (investment, energy, light source, ballast, maintenance), repeating after five.</summary>
    Function CostColour(ByVal Index As Integer) As Color
        ' The five cost brushes must be SolidBrush instances, otherwise the cast fails. Example:
        ' index 7 gives 7 Mod 5 = 2, the light source colour.
        Return CType(New Brush() {BrushInvestment, BrushEnergy, BrushLightSource, BrushBallast, BrushMaintenance}(Index Mod 5), SolidBrush).Color
    End Function

#End Region


#End Region

End Class
