' Prints one page comparing the life-cycle costs of the project's luminaire solutions, side by
' side. The method first draws a caption column on the left, moving a Y cursor down by fixed
' steps: LineHeight per row, LargeLineHeight per section heading and 30 between sections. It then
' draws one column per valid included solution, restarting the cursor at the top. Each column must
' repeat the caption column's steps, including its optional sections, so that every value lands
' beside its caption. Fonts, brushes and row heights come from form-level members, and all drawing
' goes through the print event's Graphics.
Imports ZendaFen.LCCclass
Imports System.Drawing.Printing

Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

#Region "Page Luminaire solution cost comparison"
    ''' <summary>
    ''' Column widths are found by dividing by the number of valid included solutions, so the layout
    ''' assumes there is at least one. PageArea bounds the page's width, and its right edge ends the
    ''' pay-off line.
    ''' </summary>
    Public Function PageLuminaireSolutionCostComparison(ByVal Project As Project, ByVal e As PrintPageEventArgs, ByVal PageArea As Rectangle) As Boolean

        ' Specify location for this page
        Dim Location As New Point(PageArea.Location)
        ' The page content starts 50 units below the top of the printable area; the title is drawn
        ' there and the tables 40 units lower.
        Location.Y += 50

        ' Rotate is the running drawing cursor. It first walks down the caption column and is then
        ' reset to the top of each solution column in turn.
        Dim Rotate As New Point()
        ' The order of this list sets the left-to-right order of the solution columns and which of
        ' them get a shaded background.
        Dim ValidIncludedSolutions As ArrayList = Project.GetValidIncludedSolutions

        ' 2. Heading column
        Dim DeltaX As Integer = 3
        ' FontSize is taken off each solution column's text width and added back for the shading
        ' box and column stride. The shaded slot is therefore 11 units wider than the area values
        ' are written into.
        Dim FontSize As Integer = 11

        ' The caption column gets a weight of 2 against 1 for each solution. Example: width 700
        ' with 3 solutions gives Math.Round(1400 / 5) - 3 = 277.
        Dim FirstColumnSize As New SizeF(Math.Round((2 * PageArea.Width) / (2 + ValidIncludedSolutions.Count)) - DeltaX, 20)
        ' The rest of the width is shared equally among the solutions. Continuing the example,
        ' Math.Round((700 - 277) / 3) - 3 = 138, and after the FontSize deduction the text width
        ' is 127. The stride is then 127 + 11 + 3 = 141, so the last column ends exactly at 700.
        Dim ColumnSize As New SizeF(Math.Round((PageArea.Width - FirstColumnSize.Width) / ValidIncludedSolutions.Count) - DeltaX, 20)
        ColumnSize.Width -= FontSize

        ' Captions and values are bottom-aligned in their rectangles and cut with an ellipsis when
        ' too long, so a long caption never spills into the next row.
        Dim VerticalTrimFormat As New StringFormat()
        VerticalTrimFormat.Trimming = StringTrimming.EllipsisCharacter
        VerticalTrimFormat.LineAlignment = StringAlignment.Far
        ' This format also centres text horizontally. It is used only for the solution names above
        ' each column.
        Dim VerticalAndHorizontalTrimFormat As New StringFormat()
        VerticalAndHorizontalTrimFormat.Trimming = StringTrimming.EllipsisCharacter
        VerticalAndHorizontalTrimFormat.Alignment = StringAlignment.Center
        VerticalAndHorizontalTrimFormat.LineAlignment = StringAlignment.Far

        ' Calculate max width for unit
        Dim TextSize As SizeF
        Dim Texts() As String

        ReDim Texts(1)
        ' UnitWidth is measured from the unit strings the value rows use. It is passed to every
        ' solution-column WriteColumnValue call so all those values share one unit area and line
        ' up.
        Texts(0) = Project.UnitCurrency.Text & "/" & Root.Translate("year")
        Texts(1) = Project.UnitWattage.Text & "/" & Root.Translate("year")
        TextSize = MeasureString(Texts, FontUnit, 300, e)
        Dim UnitWidth As Integer = CType(TextSize.Width, Integer)

        ' With the per-area row enabled, its longer unit string is measured as well, so UnitWidth
        ' also covers the LENI row drawn near the end of each column.
        If Project.WattagePerAreaEnabled Then
            ReDim Texts(2)
            Texts(0) = Project.UnitCurrency.Text & "/" & Root.Translate("year")
            Texts(1) = Project.UnitWattage.Text & "/" & Root.Translate("year")
            Texts(2) = "k" & Project.UnitEnergyConsumption & "/m2, " & Root.Translate("year")
            TextSize = MeasureString(Texts, FontUnit, 300, e)
            UnitWidth = CType(TextSize.Width, Integer)
        End If

        ' Initialize
        Dim PayOffLine As New ArrayList()

        ' Page title; the tables start 40 units below it.
        e.Graphics.DrawString(Root.Translate("Luminaire solution cost comparison"), FontHeading1, Brushes.Black, Location)
        Location.Y += 40

        ' Draw heading
        Rotate = New Point(Location)
        ' The caption column starts here. Every Rotate.Y step from now on has a matching step in
        ' the solution loop further down.
        e.Graphics.DrawString(Root.Translate("General information"), FontHeading2, Brushes.Black, New RectangleF(Location, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)

        Rotate.Y += LargeLineHeight
        ' This caption sits in the row where each solution column prints its "Existing solution"
        ' marker. Its height is the literal 19 rather than LineHeight.
        e.Graphics.DrawString(Root.Translate("Existing solution (reference solution for pay-off calculation)"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, 19)), VerticalTrimFormat)

        ' TextPosition marks the point just right of the existing-solution caption. After all
        ' columns are drawn, the "No solution is existing" note is written there when the project
        ' has no existing solution.
        Dim TextPosition As New Point(CType(Rotate.X + FirstColumnSize.Width, Integer), Rotate.Y)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Number of luminaire types"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        ' With at most one luminaire type per solution, two caption rows are drawn; otherwise
        ' there is one. The solution loop matches this by adding a light-source row only in the
        ' single-type case.
        If Project.MaximumNumberOfLuminaireTypesInValidSolutions = 1 Then
            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Luminaire type"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Light source type"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Else
            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Luminaire types"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        End If

        Dim EnableBallastCost As Boolean
        Dim EnableParasiticPower As Boolean

        ' These two flags shrink the luminaire-type row cap below. The ballast flag also decides
        ' whether the solution columns print the ballast section.
        EnableBallastCost = Project.BallastChangesEnabledForVisibleSolutions
        EnableParasiticPower = Project.ParasiticPowerEnabledForVisibleSolutions

        ' NumberOfMaterialHeadings caps the luminaire-type rows. It starts at 13 and drops by 5
        ' with the ballast section and by 4 with parasitic power, so with both it is 4.
        Dim NumberOfMaterialHeadings As Integer = 13

        If EnableBallastCost Then
            NumberOfMaterialHeadings -= 5
        End If

        If EnableParasiticPower Then
            NumberOfMaterialHeadings -= 4
        End If

        Dim i As Integer = 0
        Dim NumberOfLuminaireTypes As Integer = 0
        ' This scans every solution node under the project, not only the valid included ones, for
        ' the largest number of child luminaire nodes. It stops as soon as the cap is reached.
        ' Example: child counts 2 then 6 with a cap of 4 give 2, then 4, and the loop exits.
        For i = 0 To Project.Node.Nodes.Count - 1
            Dim ValidSolution As Solution = CType(Project.Node.Nodes(i).Tag, Solution)
            If NumberOfLuminaireTypes < ValidSolution.Node.Nodes.Count Then
                NumberOfLuminaireTypes = ValidSolution.Node.Nodes.Count
            End If
            If NumberOfLuminaireTypes >= NumberOfMaterialHeadings Then
                NumberOfLuminaireTypes = NumberOfMaterialHeadings
                Exit For
            End If
        Next

        ' No captions are drawn here. The loop only reserves one empty caption row per
        ' luminaire-type row, which the solution columns fill with names.
        For i = 1 To NumberOfLuminaireTypes
            ' 3. DATA
            Rotate.Y += LineHeight

        Next

        ' There is no step before this caption because the reserve loop has already moved the
        ' cursor past the luminaire-type rows.
        e.Graphics.DrawString(Root.Translate("Total number of luminaires"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total number of light sources"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        ' Each cost section starts 30 units below the previous one with a LargeLineHeight heading.
        ' The solution loop repeats these gaps as +30 followed by two steps that add up to
        ' LargeLineHeight.
        Rotate.Y += 30
        e.Graphics.DrawString(Root.Translate("Investment cost"), FontHeading2, BrushInvestment, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
        Rotate.Y += LargeLineHeight

        ' The caption states whether light sources are included in the luminaire cost for all
        ' luminaires, excluded for all, or neither.
        Select Case Project.LightSourceIncludedForAllLuminaires
            Case TriState.True
                e.Graphics.DrawString(Root.Translate("Total luminaire cost (incl. light source)"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Case TriState.False
                e.Graphics.DrawString(Root.Translate("Total luminaire cost (excl. light source)"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Case TriState.UseDefault
                e.Graphics.DrawString(Root.Translate("Total luminaire cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        End Select

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total light source cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total installation cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total material and labour cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += LineHeight
        ' The Y of the total-investment row is stored. A horizontal line is drawn across the page
        ' at that height while the columns are printed.
        PayOffLine.Add(Rotate.Y)
        ' The cursor is not moved past this row. The next step is the 30-unit section gap, as in
        ' the solution columns.
        e.Graphics.DrawString(Root.Translate("Total investment cost"), FontHeading3, BrushInvestment, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += 30
        e.Graphics.DrawString(Root.Translate("Energy cost"), FontHeading2, BrushEnergy, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)

        Rotate.Y += LargeLineHeight
        e.Graphics.DrawString(Root.Translate("Total installed wattage"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Average usage factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total usage wattage"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Average operating hours"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += LineHeight
        ' The four parasitic-power captions here match the four rows the solution columns add
        ' under the same project flag.
        If Project.ParasiticPowerEnabledForVisibleSolutions Then
            e.Graphics.DrawString(Root.Translate("Total energy consumption (excl. parasitic power)/year"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Total parasitic wattage"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Average time for parasitic power"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            Rotate.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Parasitic energy consumption"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            Rotate.Y += LineHeight
        End If

        ' Of the four cooling rows, the usage factor and efficiency are project-wide. Their values
        ' go into the caption column's own rectangle, and the solution columns leave those two
        ' rows blank.
        If Project.CoolingEnergyEnabled Then
            e.Graphics.DrawString(Root.Translate("Total luminaire energy consumption"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight

            e.Graphics.DrawString(Root.Translate("Cooling system usage factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            ' The width of "%" is used as the unit width for both project-wide cooling values. The
            ' efficiency, which has no unit, is therefore positioned as if it had a "%".
            Dim CoolingSystemUsageFactorSize As SizeF = e.Graphics.MeasureString("%", FontUnit, 300)
            WriteColumnValue(FormatValue(Project.CoolingCoolingSystemUsageFactor.ValueAsDouble, "%", False, 3, 1), CType(CoolingSystemUsageFactorSize.Width, Integer), New RectangleF(PageArea.X, Rotate.Y, FirstColumnSize.Width, LineHeight), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            e.Graphics.DrawString(Root.Translate("Cooling efficiency"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            WriteColumnValue(FormatValue(Project.CoolingEfficiency.ValueAsDouble, "", False, -1, 0), CType(CoolingSystemUsageFactorSize.Width, Integer), New RectangleF(PageArea.X, Rotate.Y, FirstColumnSize.Width, LineHeight), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            e.Graphics.DrawString(Root.Translate("Cooling energy consumption"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight

        End If

        e.Graphics.DrawString(Root.Translate("Total energy consumption/year"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Energy price"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        ' The energy price is also written once, in the caption column, with its own measured unit
        ' width. The solution columns skip this row.
        TextSize = e.Graphics.MeasureString(Project.UnitEnergyPrice, FontUnit, 300)
        WriteColumnValue(FormatValue(Project.EnergyCost.ValueAsDouble, Project.UnitEnergyPrice, False, -1, 0), CType(TextSize.Width, Integer), New RectangleF(PageArea.X, Rotate.Y, FirstColumnSize.Width, LineHeight), Brushes.Black, e, FontValue)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total energy cost/year"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        ' When present-value factors are shown, the energy "present sum factor" is a single
        ' project value written in the caption column. The solution columns only skip the row.
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Root.Translate("Present sum factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            WriteColumnValue(FormatValue(Project.TimeFactorEnergyCost(Double.NaN), "", False, 3, 3), 0, New RectangleF(PageArea.X, Rotate.Y, FirstColumnSize.Width, LineHeight), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight
        End If
        e.Graphics.DrawString(Root.Translate("Total present energy cost"), FontHeading3, BrushEnergy, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += 30

        e.Graphics.DrawString(Root.Translate("Light source cost"), FontHeading2, BrushLightSource, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
        Rotate.Y += LargeLineHeight

        ' The light source name row appears only when every solution has exactly one luminaire.
        ' The solution columns check the same project property.
        If Project.AllSolutionsWithOneLuminaire Then
            e.Graphics.DrawString(Root.Translate("Light source name"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight
        End If

        e.Graphics.DrawString(Root.Translate("Total number of light sources"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total light source replacement cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

        Rotate.Y += LineHeight
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Root.Translate("Average present value factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight
        End If

        e.Graphics.DrawString(Root.Translate("Total present light source cost"), FontHeading3, BrushLightSource, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += 30

        ' This tests the property directly, while the solution columns test EnableBallastCost,
        ' which was read from the same property at the start. Both sides agree as long as the
        ' property does not change during the call.
        If Project.BallastChangesEnabledForVisibleSolutions Then
            e.Graphics.DrawString(Root.Translate("Ballast cost"), FontHeading2, BrushBallast, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
            Rotate.Y += LargeLineHeight

            e.Graphics.DrawString(Root.Translate("Total ballast replacement cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)

            Rotate.Y += LineHeight
            If Root.ShowPresenceFactors Then
                e.Graphics.DrawString(Root.Translate("Average present value factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
                Rotate.Y += LineHeight

            End If

            e.Graphics.DrawString(Root.Translate("Total present ballast cost"), FontHeading3, BrushBallast, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += 30
        End If

        e.Graphics.DrawString(Root.Translate("Maintenance cost"), FontHeading2, BrushMaintenance, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
        Rotate.Y += LargeLineHeight

        e.Graphics.DrawString(Root.Translate("Total maintenance cost"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += LineHeight
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Root.Translate("Average present value factor"), FontNormal, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
            Rotate.Y += LineHeight

        End If

        e.Graphics.DrawString(Root.Translate("Total present maintenance cost"), FontHeading3, BrushMaintenance, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LineHeight)), VerticalTrimFormat)
        Rotate.Y += 30

        ' The grand-total caption uses a 28-unit rectangle. The matching values use
        ' LargeLineHeight with the heading font.
        e.Graphics.DrawString(Root.Translate("Total luminaire solution cost"), FontHeading2, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, 28)), VerticalTrimFormat)

        ' Break-even and profit rows need an existing solution as the reference, so they appear
        ' only then. They are 20 units apart, as in the solution columns.
        If Project.HasExisting Then
            Rotate.Y += 20
            e.Graphics.DrawString(Root.Translate("Break Even (Presence method)"), FontHeading2, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
            Rotate.Y += 20
            e.Graphics.DrawString(Root.Translate("Profit"), FontHeading2, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
        End If

        ' The energy-per-area row follows with the same 20-unit step.
        If Project.WattagePerAreaEnabled Then
            Rotate.Y += 20
            e.Graphics.DrawString(Root.Translate("LENI"), FontHeading2, Brushes.Black, New RectangleF(Rotate, New SizeF(FirstColumnSize.Width, LargeLineHeight)), VerticalTrimFormat)
        End If

        ' After this final step, Rotate.Y marks the bottom of the tables. It sets the height of
        ' the shading box.
        Rotate.Y += LargeLineHeight

        ' Each shaded box starts at Location.Y + LargeLineHeight - HeadingHeight, the top of the
        ' solution-name band. This height makes the box end exactly at the final Rotate.Y. Its
        ' width is the column stride minus the DeltaX gap.
        Dim ShadowBoxSize As New Size(CType(ColumnSize.Width + FontSize, Integer), Rotate.Y - Location.Y - LargeLineHeight + HeadingHeight)

        Dim iSolution As Integer
        ' Each iteration draws one complete column, including its shading, name, values and
        ' arrows.
        For iSolution = 0 To ValidIncludedSolutions.Count - 1
            Dim Solution As Solution = CType(ValidIncludedSolutions(iSolution), Solution)

            ' Calculate offset (per item)
            Rotate = Location
            ' The column's left edge is the caption column plus one stride per earlier solution.
            ' With the example widths, column 1 starts 280 + 141 = 421 units from the left edge.
            Rotate.X += FirstColumnSize.Width + DeltaX + (ColumnSize.Width + FontSize + DeltaX) * iSolution

            ' SOLUTION HAS TO BE SET BEFORE DRAWSTRING(Solution.Name) IS MADE 
            If FontSolution IsNot Nothing Then FontSolution.Dispose()
            ' FontSolution is a form-level font that is disposed and replaced for every column.
            ' The existing solution's name is printed in bold italic, the others in bold only;
            ' both are 4 mm Arial.
            If Solution.Existing Then
                FontSolution = New Font("Arial", 4, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Millimeter)
            Else
                FontSolution = New Font("Arial", 4, FontStyle.Bold, GraphicsUnit.Millimeter)
            End If

            ' InvestmentLine collects one anchor point per cost subtotal and the grand total, and
            ' DrawArrow joins them after the column is done. ParaticIndexationLine collects the
            ' energy-consumption rows for a narrower arrow.
            Dim InvestmentLine As New ArrayList()
            Dim ParaticIndexationLine As New ArrayList()

            ' iSolution / 2 is a floating-point division that equals its rounded value only for
            ' even indexes. Columns 0, 2, 4 and so on are therefore shaded. Shading is drawn
            ' before any text so the text stays on top.
            If iSolution / 2 = Math.Round(iSolution / 2) Then
                e.Graphics.FillRectangle(Brushes.WhiteSmoke, Rotate.X, Rotate.Y + LargeLineHeight - HeadingHeight, ShadowBoxSize.Width, ShadowBoxSize.Height)
            End If

            ' The name band is HeadingHeight tall and ends where the caption column's "General
            ' information" heading ends, so both are bottom-aligned on the same line.
            Rotate.Y += LargeLineHeight - HeadingHeight
            Dim Size As New SizeF(ColumnSize.Width, HeadingHeight)
            ' The font returned for the solution name is disposed right after the name is drawn.
            Dim RegulatedFont As Font = getSizeRegulatedFont(e, Solution.Name, FontSolution, Size, 2.5)
            e.Graphics.DrawString(Solution.Name, RegulatedFont, Brushes.Black, New RectangleF(Rotate, Size), VerticalAndHorizontalTrimFormat)
            RegulatedFont.Dispose()

            Rotate.Y += HeadingHeight
            ' The marker is printed in the row of the existing-solution caption, but the cursor
            ' moves down a row either way.
            If Solution.Existing Then
                e.Graphics.DrawString(Root.Translate("Existing solution"), FontValue, Brushes.Black, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), VerticalTrimFormat)
            End If
            Rotate.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.Node.Nodes.Count, "", False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            Dim k As Integer = 0
            ' Exactly NumberOfLuminaireTypes rows are always used, and rows are left blank when
            ' this solution has fewer types, so later rows stay aligned. At the last capped row,
            ' "..." replaces the name if more types remain. With a cap of 4, six types show three
            ' names and "...", while exactly four types show all four names.
            For k = 0 To NumberOfLuminaireTypes - 1
                If k < Solution.Node.Nodes.Count Then
                    If k = NumberOfMaterialHeadings - 1 And Solution.Node.Nodes.Count - 1 > k Then
                        e.Graphics.DrawString("...", FontValue, Brushes.Black, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)))
                    Else
                        Dim Luminaire As Luminaire = CType(Solution.Node.Nodes(k).Tag, Luminaire)
                        e.Graphics.DrawString(Luminaire.NumberOfLuminairesAsValue.Text & " - " & Luminaire.GetAnyName, FontValue, Brushes.Black, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), VerticalTrimFormat)
                    End If
                End If
                Rotate.Y += LineHeight
            Next

            ' This reads the first luminaire node, so in the single-type case each included
            ' solution is expected to have at least one.
            If Project.MaximumNumberOfLuminaireTypesInValidSolutions = 1 Then
                Dim Luminaire As Luminaire = CType(Solution.Node.Nodes(0).Tag, Luminaire)
                e.Graphics.DrawString(Luminaire.LightSourceName.Text, FontValue, Brushes.Black, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), VerticalTrimFormat)
                Rotate.Y += LineHeight
            End If

            WriteColumnValue(FormatValue(Solution.NumberOfLuminaires, "", False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.NumberOfLightSources, "", False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

            ' These three steps repeat the caption column's 30-unit gap and LargeLineHeight
            ' section heading, since HeadingHeight cancels out.
            Rotate.Y += 30
            Rotate.Y += LargeLineHeight - HeadingHeight
            Rotate.Y += HeadingHeight

            WriteColumnValue(FormatValue(Solution.LuminaireCost, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.LightSourceCost, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.InstallationCost, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.MaterialAndLabourCost, Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.TotalInvestmentCost, Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), BrushInvestment, e, FontValue)

            ' Anchors sit at the right edge of the value text area, halfway down the row. The
            ' arrow therefore runs in the margin between this column's text and the next column.
            InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

            Rotate.Y += 30
            Rotate.Y += LargeLineHeight - HeadingHeight
            Rotate.Y += HeadingHeight

            WriteColumnValue(FormatValue(Solution.InstalledWattage, Project.UnitWattage.Text, True, 1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            ' The average usage factor is the usage wattage as a percentage of installed wattage.
            ' For example, 800 of 1000 gives 80.
            WriteColumnValue(FormatValue(Solution.UsageWattage / Solution.InstalledWattage * 100, "%", True, 1, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            WriteColumnValue(FormatValue(Solution.UsageWattage, Project.UnitWattage.Text, True, 1, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            ' Average operating hours are the yearly energy from EnergyConsumptionPerYear(False,
            ' False) divided by the usage wattage. For example, 3200000 / 800 gives 4000 hours per
            ' year.
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(False, False) / Solution.UsageWattage, Root.Translate("hours") & "/" & Root.Translate("year"), False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            ' The parasitic rows add two arrow anchors: the yearly energy without parasitic power
            ' and the parasitic energy.
            If Project.ParasiticPowerEnabledForVisibleSolutions Then
                WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(False, False), Project.UnitEnergyConsumption & "/" & Root.Translate("year"), True, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                ParaticIndexationLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))
                Rotate.Y += LineHeight

                WriteColumnValue(FormatValue(Solution.ParasiticWattage, Project.UnitWattage.Text, False, 2, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Rotate.Y += LineHeight

                ' With zero parasitic wattage, the hours row shows a dash placeholder instead of
                ' dividing by zero.
                If Solution.ParasiticWattage = 0 Then
                    WriteColumnValue(FormatValue(0, Root.Translate("hours") & "/" & Root.Translate("year"), False, 0, 0, True, "-"), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Else
                    WriteColumnValue(FormatValue(Solution.ParasiticEnergyConsumptionPerYear / Solution.ParasiticWattage, Root.Translate("hours") & "/" & Root.Translate("year"), False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

                End If
                Rotate.Y += LineHeight

                WriteColumnValue(FormatValue(Solution.ParasiticEnergyConsumptionPerYear, Project.UnitEnergyConsumption & "/" & Root.Translate("year"), True, 1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                ParaticIndexationLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))
                Rotate.Y += LineHeight
            End If

            ' In the cooling section, the luminaire-energy row starts the energy arrow only when
            ' the parasitic rows have not already started it. The two steps after it skip the
            ' usage-factor and efficiency rows, whose values are printed in the caption column.
            If Project.CoolingEnergyEnabled Then
                WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, False), Project.UnitEnergyConsumption & "/" & Root.Translate("year"), True, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                If Project.ParasiticPowerEnabledForVisibleSolutions = False Then
                    ParaticIndexationLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))
                End If
                Rotate.Y += LineHeight

                Rotate.Y += LineHeight
                Rotate.Y += LineHeight

                WriteColumnValue(FormatValue(Solution.CoolingEnergyConsumptionPerYear, Project.UnitEnergyConsumption, True, 3, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

                ParaticIndexationLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

                Rotate.Y += LineHeight
            End If

            ' The yearly total is always the last anchor of the energy arrow. The arrow is drawn
            ' only when parasitic or cooling rows added points above it.
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True), Project.UnitEnergyConsumption, True, 1, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            ParaticIndexationLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

            If Project.ParasiticPowerEnabledForVisibleSolutions Or Project.CoolingEnergyEnabled Then
                DrawArrow(ParaticIndexationLine, 6, Color.LightGray, e)
            End If

            ' The first step leaves the total-energy row and the second skips the energy-price
            ' row, which is shown in the caption column.
            Rotate.Y += LineHeight

            Rotate.Y += LineHeight
            ' The yearly energy cost is the total consumption times the project energy price,
            ' divided by 1000. For example, 4000000 * 0.15 / 1000 = 600.
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True) * Project.EnergyCost.ValueAsDouble / 1000, Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

            Rotate.Y += LineHeight
            ' The energy present sum factor is a project value printed in the caption column, so
            ' this column leaves that row empty.
            If Root.ShowPresenceFactors Then
                Rotate.Y += LineHeight
            End If

            ' The present energy cost is the energy section's subtotal and the second anchor of
            ' the cost arrow.
            WriteColumnValue(FormatValue(Solution.TotalPresentEnergyCost(True, True), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), BrushEnergy, e, FontValue)
            InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

            Rotate.Y += 30
            Rotate.Y += LargeLineHeight - HeadingHeight
            Rotate.Y += HeadingHeight

            ' This repeats the caption column's condition and reads the first luminaire node for
            ' the light source name.
            If Project.AllSolutionsWithOneLuminaire Then
                Dim LightSource As Luminaire = CType(Solution.Node.Nodes(0).Tag, Luminaire)
                e.Graphics.DrawString(LightSource.LightSourceName.Text, FontValue, Brushes.Black, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), VerticalTrimFormat)
                Rotate.Y += LineHeight
            End If

            WriteColumnValue(FormatValue(Solution.NumberOfLightSources, "", False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

            Rotate.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.LightSourceChangeCost, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)

            Rotate.Y += LineHeight
            If Root.ShowPresenceFactors Then
                ' The average present value factor shown is the present light source cost divided
                ' by one replacement cost. For example, 1200 / 400 gives 3.
                WriteColumnValue(FormatValue(Solution.TotalPresentLightSourceCost(Double.NaN) / Solution.LightSourceChangeCost, "", False, 3, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Rotate.Y += LineHeight
            End If

            WriteColumnValue(FormatValue(Solution.TotalPresentLightSourceCost(Double.NaN), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), BrushLightSource, e, FontValue)

            InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

            Rotate.Y += 30

            ' The ballast section is printed in this column only under the same flag that printed
            ' its captions, so the rows below stay aligned.
            If EnableBallastCost Then
                Rotate.Y += LargeLineHeight - HeadingHeight
                Rotate.Y += HeadingHeight

                WriteColumnValue(FormatValue(Solution.BallastReplacementCost, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Rotate.Y += LineHeight

                If Root.ShowPresenceFactors Then
                    ' With no ballast replacement cost, the factor row shows a dash instead of
                    ' dividing by zero.
                    If Solution.BallastReplacementCost = 0 Then
                        WriteColumnValue(FormatValue(0, "", False, 3, 1, True, "-"), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                    Else
                        WriteColumnValue(FormatValue(Solution.TotalPresentBallastCost(Double.NaN) / Solution.BallastReplacementCost, "", False, 3, 3), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                    End If

                    Rotate.Y += LineHeight
                End If

                WriteColumnValue(FormatValue(Solution.TotalPresentBallastCost(Double.NaN), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), BrushBallast, e, FontValue)

                InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

                Rotate.Y += 30
            End If

            Rotate.Y += LargeLineHeight - HeadingHeight
            Rotate.Y += HeadingHeight

            WriteColumnValue(FormatValue(Solution.MaintenanceCostPerMaintenance, Project.UnitCurrency.Text, False, -1, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Rotate.Y += LineHeight

            If Root.ShowPresenceFactors Then
                ' As for light sources, the factor is the present maintenance cost divided by the
                ' cost of one maintenance.
                WriteColumnValue(FormatValue(Solution.TotalPresentMaintenanceCost(Double.NaN) / Solution.MaintenanceCostPerMaintenance, "", False, 3, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Rotate.Y += LineHeight
            End If

            WriteColumnValue(FormatValue(Solution.TotalPresentMaintenanceCost(Double.NaN), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LineHeight)), BrushMaintenance, e, FontValue)

            InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LineHeight / 2))

            Rotate.Y += 30

            ' The grand total uses the heading font in a LargeLineHeight rectangle. Its arrow
            ' anchor is 3 units below the middle of that rectangle.
            WriteColumnValue(FormatValue(Solution.TotalPresentCost(Double.NaN), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LargeLineHeight)), Brushes.Black, e, FontHeading3)

            InvestmentLine.Add(New PointF(Rotate.X + ColumnSize.Width, Rotate.Y + LargeLineHeight / 2 + 3))

            ' Break-even and profit rows are printed only when the project has an existing
            ' solution. They follow the same 20-unit steps as their captions.
            If Project.HasExisting Then
                Rotate.Y += 20

                WriteColumnValue(FormatValue(Solution.PresentBreakEven, Root.Translate("year"), False, 1, 1), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LargeLineHeight)), Brushes.Black, e, FontHeading3)

                Rotate.Y += 20
                WriteColumnValue(FormatValue(Solution.Profit(Double.NaN), Project.UnitCurrency.Text, False, 0, 0), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LargeLineHeight)), Brushes.Black, e, FontHeading3)
            End If

            If Project.WattagePerAreaEnabled Then
                Rotate.Y += 20
                ' Energy per area is EnergyConsumptionPerYear(True, False) divided by 1000 and
                ' then by the room area. For example, 4000000 / 1000 / 200 gives 20 per m2 and
                ' year.
                WriteColumnValue(FormatValue((Solution.EnergyConsumptionPerYear(True, False) / 1000) / Project.RoomArea.ValueAsDouble, "k" & Project.UnitEnergyConsumption & "/m2, " & Root.Translate("year"), False, 1, 1, True, "", "~"), UnitWidth, New RectangleF(Rotate, New SizeF(ColumnSize.Width, LargeLineHeight)), Brushes.Black, e, FontHeading3)
            End If

            Rotate.Y += LargeLineHeight

            ' The pay-off line runs from the page content's left edge to the right edge. It is
            ' drawn again for every solution at the same coordinates, so the printed result is one
            ' line.
            For Each LineY As Integer In PayOffLine
                e.Graphics.DrawLine(Pens.Black, Location.X, LineY, PageArea.Right, LineY)
            Next

            ' The arrow joins this column's subtotal anchors, from total investment down to the
            ' grand total, and is 8 wide against 6 for the energy arrow.
            DrawArrow(InvestmentLine, 8, Color.LightGray, e)

        Next

        ' Without an existing solution there is no reference for pay-off, so a note is written in
        ' the row of the existing-solution caption instead.
        If Project.HasExisting = False Then
            e.Graphics.DrawString(Root.Translate("No solution is existing"), FontValue, Brushes.Black, New RectangleF(TextPosition, New SizeF(PageArea.Right - TextPosition.X, LineHeight)), VerticalTrimFormat)
        End If

    End Function
#End Region

End Class
