' Draws the pay-off page of the printed output as a table, with a label column on the left and one
' value column for each valid included solution of the project. The labels are drawn first, top to
' bottom. A loop then fills each solution's column, moving its own Y cursor by the same steps so
' that every value lines up with its label. Each column sets the solution against the project's
' existing solution for investment cost and yearly usage cost, and ends with a pay-off time in
' years. While drawing, the method replaces the form's shared FontSolution field.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws straight onto e.Graphics within PageArea. At least one solution is needed: with none,
    ''' the column width works out to zero divided by zero, and CInt throws on the NaN.
    ''' </summary>
    Public Function PagePayOffCalculation(ByVal Project As LCCclass.Project, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Rectangle) As Boolean

        ' The number of these solutions sets how many value columns the page is split into.
        Dim Solutions As ArrayList = Project.GetValidIncludedSolutions

        Dim Position As PointF = PageArea.Location
        ' Leaves 50 units of space above the page heading.
        Position.Y += 50
        ' The label column gets 2/(2+n) of the width and each solution column gets 1/(2+n), so the
        ' label column is always twice as wide. For example, with a width of 600 and 4 solutions,
        ' the label column is 200 and each solution column is 100.
        Dim ColumnSize As SizeF = New SizeF(CInt((2 * PageArea.Width) / (2 + Solutions.Count)), 20)
        Dim RowSize As SizeF = New SizeF(CInt((PageArea.Width - ColumnSize.Width) / Solutions.Count), 20)

        ' Solution names are centred, sit on the bottom of their 30-high box, and end in an
        ' ellipsis when a column is too narrow for them.
        Dim FormatSolutionHeading As New StringFormat
        FormatSolutionHeading.Trimming = StringTrimming.EllipsisCharacter
        FormatSolutionHeading.Alignment = StringAlignment.Center
        FormatSolutionHeading.LineAlignment = StringAlignment.Far
        Dim TextArray As String()

        ReDim TextArray(0)

        TextArray(0) = Project.UnitCurrency.Text
        ' The currency text is measured once, and its width is passed to every WriteColumnValue
        ' call, so all cells are given the same unit width.
        Dim UnitSize As SizeF = MeasureString(TextArray, FontUnit, 300, e)
        Dim UnitWidth As Integer = CInt(UnitSize.Width)

        'Rubrik
        e.Graphics.DrawString(Root.Translate("Pay-Off calculation"), FontHeading1, Brushes.Black, New RectangleF(Position.X, Position.Y, PageArea.Width, 30), FormatHeading)
        ' Both the label cursor Row and every column's Cell start at this Y, just below the page
        ' heading.
        Position.Y += 40

        Dim Row As Point = New Point(CInt(Position.X), CInt(Position.Y))

        ' From here on, each label step (30 or LineHeight) must match the step after the matching
        ' value in the loop below. If the two sequences drift apart, values print against the
        ' wrong labels.
        e.Graphics.DrawString(Root.Translate("Investment cost"), FontHeading2, BrushInvestment, New RectangleF(Row, New SizeF(ColumnSize.Width, 30)), FormatHeading)
        Row.Y += 30

        e.Graphics.DrawString(Root.Translate("Total luminaire cost (excl. light source)"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total light source cost"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total installation cost"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total material and labour cost"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        ' The rule is drawn at the current Y, so it lies above the total that follows.
        e.Graphics.DrawLine(Pens.Black, Row.X, Row.Y, PageArea.Right, Row.Y)
        e.Graphics.DrawString(Root.Translate("Total investment cost"), FontNormal, BrushInvestment, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        ' The total is repeated as the first line of a small sum: the solution's total, minus the
        ' existing total, gives the net value under the next rule.
        Row.Y += 30
        e.Graphics.DrawString(Root.Translate("Total investment cost"), FontNormal, BrushInvestment, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total investment cost") & " (" & Root.Translate("existing luminaire solution") & ")", FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawLine(Pens.Black, Row.X, Row.Y, PageArea.Right, Row.Y)
        e.Graphics.DrawString(Root.Translate("Net investment (difference)"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += 30

        e.Graphics.DrawString(Root.Translate("Usage cost"), FontHeading2, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, 30)), FormatHeading)
        Row.Y += 30

        e.Graphics.DrawString(Root.Translate("Total energy cost/year"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total light source cost/year"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        ' This condition must agree with the one in the loop. Both sides add the ballast row
        ' together or leave it out together.
        If Project.BallastChangesEnabledForVisibleSolutions Then
            e.Graphics.DrawString(Root.Translate("Ballast cost/year"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
            Row.Y += LineHeight
        End If
        e.Graphics.DrawString(Root.Translate("Total maintenance cost/year"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawLine(Pens.Black, Row.X, Row.Y, PageArea.Right, Row.Y)
        e.Graphics.DrawString(Root.Translate("Total yearly usage cost"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += 30
        e.Graphics.DrawString(Root.Translate("Total yearly usage cost"), FontNormal, BrushInvestment, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawString(Root.Translate("Total yearly usage cost") & " (" & Root.Translate("existing luminaire solution") & ")", FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += LineHeight
        e.Graphics.DrawLine(Pens.Black, Row.X, Row.Y, PageArea.Right, Row.Y)
        e.Graphics.DrawString(Root.Translate("Net yearly usage cost (difference)"), FontNormal, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, LineHeight)), FormatHeading)
        Row.Y += 30

        e.Graphics.DrawString(Root.Translate("Pay-Off time"), FontHeading2, Brushes.Black, New RectangleF(Row, New SizeF(ColumnSize.Width, 30)), FormatHeading)
        Row.Y += 30

        Dim PayOff As Double

        ' Each pass draws one full column, from the first heading row down to the pay-off time.
        For Counter As Integer = 0 To Solutions.Count - 1
            Dim Solution As LCCclass.Solution = CType(Solutions(Counter), LCCclass.Solution)

            ' Cell goes back to the top of the table for every column, and then shifts right.
            Dim Cell As Point = New Point(CInt(Position.X), CInt(Position.Y))

            ' The column's left edge is the label width plus one column width for each earlier
            ' solution. With widths of 200 and 100, the third solution (Counter 2) starts 400 to
            ' the right of Position.X.
            Cell.X += ColumnSize.Width + (RowSize.Width * Counter)

            'Styling
            If FontSolution IsNot Nothing Then FontSolution.Dispose()
            ' The existing solution's name is shown in bold italic. Every other solution's name is
            ' shown in bold only.
            If Solution.Existing Then
                FontSolution = New Font("Arial", 4, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Millimeter)
            Else
                FontSolution = New Font("Arial", 4, FontStyle.Bold, GraphicsUnit.Millimeter)
            End If


            ' The name sits level with the "Investment cost" heading in the label column.
            e.Graphics.DrawString(Solution.Name, FontSolution, Brushes.Black, New RectangleF(Cell, New SizeF(RowSize.Width, 30)), FormatSolutionHeading)

            Cell.Y += 30
            WriteColumnValue(FormatValue(Solution.LuminaireCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.LightSourceCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.InstallationCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.MaterialAndLabourCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.TotalInvestmentCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), BrushInvestment, e, FontValue)
            Cell.Y += 30
            WriteColumnValue(FormatValue(Solution.TotalInvestmentCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), BrushInvestment, e, FontValue)
            Cell.Y += LineHeight
            ' The existing solution's cost is printed negated, so the column reads as an addition
            ' whose result is the difference on the next line.
            WriteColumnValue(FormatValue(Project.ExsistingSolution.TotalInvestmentCost * -1, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            ' For example, a total of 5000 against an existing total of 1000 prints as 5000,
            ' -1000, then 4000.
            WriteColumnValue(FormatValue(Solution.TotalInvestmentCost - Project.ExsistingSolution.TotalInvestmentCost, Project.UnitCurrency.Text, False, -1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += 30
            ' The name is repeated so that it sits level with the "Usage cost" heading.
            e.Graphics.DrawString(Solution.Name, FontSolution, Brushes.Black, New RectangleF(Cell, New SizeF(RowSize.Width, 30)), FormatSolutionHeading)
            Cell.Y += 30
            ' Yearly energy consumption times the project's energy cost, divided by 1000. For
            ' example, a consumption of 5000 at a cost of 2 prints 10.
            WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True) * Project.EnergyCost.ValueAsDouble / 1000, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.LightSourceChangeCostPerYear, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            If Project.BallastChangesEnabledForVisibleSolutions Then
                WriteColumnValue(FormatValue(Solution.BallastReplacementCostPerYear, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
                Cell.Y += LineHeight
            End If
            WriteColumnValue(FormatValue(Solution.MaintenanceCostPerYear, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Solution.YearlyUsageCost, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += 30
            WriteColumnValue(FormatValue(Solution.YearlyUsageCost, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            WriteColumnValue(FormatValue(Project.ExsistingSolution.YearlyUsageCost * -1, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontValue)
            Cell.Y += LineHeight
            ' FontHeading3 makes the net yearly difference stand out from the lines above it.
            WriteColumnValue(FormatValue(Solution.YearlyUsageCost - Project.ExsistingSolution.YearlyUsageCost, Project.UnitCurrency.Text, False, 0, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontHeading3)
            Cell.Y += 30
            ' No pay-off time is calculated for the existing solution. A fixed 0 is passed with
            ' "-" as an extra argument.
            If Solution.Existing Then
                WriteColumnValue(FormatValue(0, Root.Translate("year"), False, 1, 0, True, "-", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontHeading3)
            Else
                ' The investment difference is divided by the yearly usage difference. For
                ' example, with an existing investment of 1000, a new one of 5000, existing usage
                ' of 3000 and new usage of 2000, the result is (1000-5000)/(2000-3000) = 4 years.
                ' Equal usage costs make the divisor zero, which gives infinity or NaN rather than
                ' an exception.
                PayOff = (Project.ExsistingSolution.TotalInvestmentCost - Solution.TotalInvestmentCost) / (Solution.YearlyUsageCost - Project.ExsistingSolution.YearlyUsageCost)
                ' A negative result is replaced by NaN. This happens when one solution costs more
                ' to buy and also more to use, so no pay-off time applies.
                If PayOff < 0 Then PayOff = Double.NaN
                WriteColumnValue(FormatValue(PayOff, Root.Translate("year"), False, 1, 0, True, "", ""), UnitWidth, New RectangleF(Cell, New SizeF(RowSize.Width, LineHeight)), Brushes.Black, e, FontHeading3)
            End If
            ' This last step has no matching label line, because the pay-off time is the final row
            ' of the table.
            Cell.Y += 30
        Next

    End Function

End Class
